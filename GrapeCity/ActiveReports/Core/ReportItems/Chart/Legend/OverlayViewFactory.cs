/*
 * Overlay legend factory: an owner that is a CartesianPlotView3 but not a CartesianPlotView2 gets
 * a range overlay view tied to this factory, and any other owner gets null. Each call for legend
 * items returns a new ChartLegendItemsBuilder.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OverlayViewFactory<TAgent> : OverlayLegendBase<TAgent>
        where TAgent : IChartElement
    {
        public override IOverlayItemView _buildOverlayView(IPlotView owner)
        {
            if (!(owner is CartesianPlotView2))
            {
                if (owner is CartesianPlotView3)
                {
                    return new RangeOverlayView<CartesianPlotView3, TAgent, OverlayViewFactory<TAgent>>(
                        owner as CartesianPlotView3, this);
                }
            }
            return null;
        }

        public override ILegendItemModelBuilder _getLegendItemsBuilder()
        {
            return new ChartLegendItemsBuilder();
        }
    }
}
