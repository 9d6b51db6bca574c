/*
 * Adds a clone method to a SymbolOptions2-based marker style. The copy is created with no JSON and
 * the same strict mode, receives this instance's option() value through _setOption, and then gets
 * the remaining symbol settings through CopySymbolOptionsTo.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Text.Json;

    internal class OptionsCloner : SymbolOptions2,
                                   ICloneable<IMarkerStyle>
    {
        public OptionsCloner(System.Nullable<JsonElement> json = default(System.Nullable<JsonElement>), System.Nullable<bool> strictMode = default(System.Nullable<bool>))
        : base(json, strictMode)
        {
        }

        public IMarkerStyle clone()
        {
            System.Nullable<JsonElement> json = default(System.Nullable<JsonElement>);
            OptionsCloner copy = new OptionsCloner(json, this._strictMode);
            copy._setOption(this.option());
            this.CopySymbolOptionsTo(copy);
            return copy;
        }
    }
}
