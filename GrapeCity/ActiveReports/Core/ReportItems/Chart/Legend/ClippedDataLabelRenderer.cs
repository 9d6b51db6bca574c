/*
 * Draws a cartesian plot's data labels clipped to the area spanned by its two axes. It sets the
 * context's clip rectangle around the shared DataLabelRenderer pass.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ClippedDataLabelRenderer : DataLabelRenderer
    {
        protected CartesianPlotView3 plotView;

        public ClippedDataLabelRenderer(CartesianPlotView3 plotView)
        {
            this.plotView = plotView;
        }

        public override void _render(IChartRenderer renderer, List<ILabelView> labelViews, IRenderContext context)
        {
            IRectangle clipRectangle = null;
            CartesianPlotView3 view = plotView;
            IAxisView horizontalAxis = view._horizontalAxisView();
            IAxisView verticalAxis = view._verticalAxisView();
            // Left and width come from the horizontal axis, and top and height from the vertical
            // one. If either axis is missing, no clip rectangle is set for this pass.
            if (horizontalAxis != null && verticalAxis != null)
            {
                clipRectangle = GeometryFactory.buildRectangle(horizontalAxis._rectangle().left,
                    verticalAxis._rectangle().top,
                    horizontalAxis._rectangle().width,
                    verticalAxis._rectangle().height);
            }
            context._dataLabelClipRectangle = clipRectangle;
            base._render(renderer, labelViews, context);
            // Cleared afterwards so the clip does not carry over to whatever is drawn next with
            // this context.
            context._dataLabelClipRectangle = null;
        }
    }
}
