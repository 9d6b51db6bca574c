/*
 * A legend view for size-encoding legends, whose content is an axis-style legend paired with the
 * indicator icon renderer. Rendering is handed entirely to that content view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendView : ViewBase<ISizeEncodingModel>
    {
        public LegendView(IChartPlot coordinateSystemView, ISizeEncodingModel legendView)
            : base(coordinateSystemView, legendView)
        {
        }

        protected override ILegendContentView CreateContentView()
        {
            // The renderer receives this view so that it can read the legend's orientation.
            return new LegendAxisContent(this, new LegendItemRenderer(this));
        }

        protected override void RenderContent(IChartRenderer dc, IRenderContext rect)
        {
            _contentView()._render(dc, rect);
        }

    }
}
