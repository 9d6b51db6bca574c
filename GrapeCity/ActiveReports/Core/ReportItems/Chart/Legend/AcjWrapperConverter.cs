/*
 * Plugs AcjConverter into ItemListConverter as its primary converter and reuses that converter's
 * schema. Both instances are built from defaultStrictMode, and isOption and safeMode go unchanged
 * to the base.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AcjWrapperConverter : ItemListConverter<AcjOptions>
    {
        public AcjWrapperConverter (bool isOption, bool safeMode = false) : base(isOption, safeMode) { }

        protected override IJsonConverter<AcjOptions> CreatePrimaryConverter () 
        { 
            return new AcjConverter(defaultStrictMode); 
        }

        protected override JsonSchemaDescription CreateSchemaDescription ()
        {
            return new AcjConverter(defaultStrictMode)._getJsonSchemaDescription();
        }
    }
}
