/*
 * Lays out a cartesian system whose horizontal extent is split around a middle strip. At the start
 * of each layout, the strip width is measured from the first vertical axis view and stored in
 * middleAxisWidth. The range and layout overrides read that field, so it must be set before
 * base.LayoutCore runs. Horizontal scales cover a share of the remaining width, anchored right or
 * left by direction, and the horizontal axis view itself is laid out in the strip.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class MirroredAxisLayoutPolicy : ValueAxisLayout
    {
        private double middleAxisWidth;

        public MirroredAxisLayoutPolicy(IPaddedItem option) : base(option)
        {
            middleAxisWidth = 0;
        }

        protected override ICoordinateSystemLayout2 LayoutCore(ICartesianAxesTraversal traversal, IChartRenderer renderer, IRenderContext context, IRectangle rect)
        {
            middleAxisWidth = MeasureMiddleAxisWidth(renderer, rect, traversal);
            return base.LayoutCore(traversal, renderer, context, rect);
        }

        protected override void SetHorizontalAxisRange(ILabelAxisView axisView, IRectangle rect, bool setExplicitly)
        {
            // The share is width times EmbeddedArrays.GetDouble(27). With rect from 0 to 400,
            // middleAxisWidth 40 and that factor f, a forward axis spans 400 - 360f to 400 and any
            // other axis spans 0 to 360f. A null direction counts as not forward, and
            // setExplicitly only picks _setRange over _internalSetRange.
            double width = rect.width - middleAxisWidth;
            if (axisView._getIsForwardDirection().GetValueOrDefault())
            {
                if (setExplicitly)
                {
                    axisView._scaleModel._setRange(new List<double>() { rect.right - width * EmbeddedArrays.GetDouble(27), rect.right });
                    return;
                }
                axisView._scaleModel._internalSetRange(new List<double>() { rect.right - width * EmbeddedArrays.GetDouble(27), rect.right });
                return;
            }
            if (setExplicitly)
            {
                axisView._scaleModel._setRange(new List<double>() { rect.left, rect.left + width * EmbeddedArrays.GetDouble(27) });
                return;
            }
            axisView._scaleModel._internalSetRange(new List<double>() { rect.left, rect.left + width * EmbeddedArrays.GetDouble(27) });
        }

        protected override void LayoutHorizontalAxisView(ILabelAxisView axisView, IChartRenderer renderer, IRectangle axisRect, IRenderContext context, LabelBounds labelBounds, IRectangle plotRect, IRectangle contentRect, ILabelAxisView otherAxisView)
        {
            double width = contentRect.width - middleAxisWidth;
            // The strip starts at contentRect.left plus the same share, taken of contentRect.width
            // less middleAxisWidth.
            IRectangle middleRect = GeometryFactory.buildRectangle(contentRect.left + width * EmbeddedArrays.GetDouble(27), plotRect.top, plotRect.height, middleAxisWidth);
            context._lineCartesianCoordinateSystemContent = GeometryFactory.buildRectangle(plotRect.left, plotRect.top, contentRect.width, plotRect.height);
            axisView._layout(renderer, middleRect, context);
            // Clearing the field makes CartesianAxisLabelsView skip label arrangement when it is
            // laid out outside this call.
            context._lineCartesianCoordinateSystemContent = null;
        }

        private double MeasureMiddleAxisWidth(IChartRenderer renderer, IRectangle rect, ICartesianAxesTraversal traversal)
        {
            List<IAxisView> verticalAxisViews = traversal._getVerticalAxisViews();
            // Zero is returned when there is no vertical axis view or the first one is not an
            // ILabelAxisView. When it has an other side, the second measured size is used instead
            // of the first.
            if (verticalAxisViews.Count == 0) return 0;
            IAxisView axisView = ArrayExtensions.Get(verticalAxisViews, 0);
            if (axisView is ILabelAxisView)
            {
                ILabelAxisView labelAxisView = axisView as ILabelAxisView;
                List<double> sizes = MeasureHorizontalSize(labelAxisView, rect.size, renderer);
                if (labelAxisView._hasOtherSide())
                {
                    return ArrayExtensions.Get(sizes, 1);
                }
                return ArrayExtensions.Get(sizes, 0);
            }
            return 0;
        }
    }
}
