/*
 * Clipped cartesian label renderer that draws every label not flagged as overlapping, even when
 * its data point is hidden.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class UnfilteredClippedDataLabelRenderer : ClippedDataLabelRenderer
    {
        public UnfilteredClippedDataLabelRenderer(CartesianPlotView3 plotView) : base(plotView)
        {
        }

        protected override void DrawPieLabelIfVisible(IChartRenderer renderer,
                                                      IRenderContext context,
                                                      ILabelView labelView)
        {
            // Only the overlap filter in the base _render and the axis clip still apply here.
            labelView._render(renderer, context);
        }
    }
}
