/*
 * Legend symbol builder for rankflow plots whose default symbol for each legend item is a
 * PointColorLegendSymbol built with a null second argument; both flags go straight to the base.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RankflowEncodingOptions : LegendSymbolViewBuilder2
    {
        public RankflowEncodingOptions(bool firstFlag = false, bool secondFlag = true) : base(firstFlag, secondFlag)
        {
        }

        protected override ILegendSymbolView CreateDefaultSymbolView(ILegendItemView item, IPlotDefinition plot)
        {
            return new PointColorLegendSymbol(item, null);
        }
    }
}
