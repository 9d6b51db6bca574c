/*
 * Plugs AceObjectConverter into ItemListConverter as the primary converter for SortOption items
 * and reuses its schema. Both instances are built from defaultStrictMode, and isOption and
 * safeMode are passed unchanged to the base.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PaletteWrapperConverter : ItemListConverter<SortOption>
    {
        public PaletteWrapperConverter (bool isOption, bool safeMode = false) : base(isOption, safeMode) { }

        protected override IJsonConverter<SortOption> CreatePrimaryConverter () 
        { 
            return new AceObjectConverter(defaultStrictMode); 
        }

        protected override JsonSchemaDescription CreateSchemaDescription ()
        {
            return new AceObjectConverter(defaultStrictMode)._getJsonSchemaDescription();
        }
    }
}
