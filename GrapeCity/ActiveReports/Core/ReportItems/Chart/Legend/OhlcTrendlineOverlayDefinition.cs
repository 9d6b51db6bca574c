/*
 * Overlay definition for OHLC trendlines. It builds an OhlcTrendlineOverlayView when the plot view
 * implements ICalloutPresenter, and returns null for any other plot view, so no overlay is built
 * there.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OhlcTrendlineOverlayDefinition : OverlayDefinition
    {
        public OhlcTrendlineOverlayDefinition(IPlotDefinition owner, IChartData view) : base(owner, view)
        {
        }

        public override IOverlayItemView _buildOverlayView(IPlotView ovlPv)
        {
            if ((ovlPv is ICalloutPresenter))
            {
                return new OhlcTrendlineOverlayView<ICalloutPresenter, IChartData, OhlcTrendlineOverlayDefinition>(ovlPv as ICalloutPresenter, this);
            }

            return null;
        }
    }
}
