/*
 * Legend symbol builder that creates SymbolSizedSeriesView symbols for every legend item.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SymbolSizedSeriesViewFactory : LegendSymbolViewBuilder2
    {
        public SymbolSizedSeriesViewFactory(bool a = false, bool b = true)
            : base(a, b)
        {
        }

        protected override ILegendSymbolView CreateDefaultSymbolView(ILegendItemView a, IPlotDefinition b)
        {
            // The plot definition is ignored. The show-symbol flag comes from the embedded table,
            // and null colour and style builders are passed to the base.
            return new SymbolSizedSeriesView(a, EmbeddedArrays.GetInt(0) != 0, null, null);
        }
    }
}
