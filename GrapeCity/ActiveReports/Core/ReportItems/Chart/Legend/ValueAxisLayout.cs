/*
 * Places the value axes of a Cartesian chart, replacing the base policy's range and placement
 * steps. The horizontal scale range is inset at one end by a ScaleFactor share of the axis width,
 * and the axis's forward direction picks which end. Each vertical or horizontal axis is measured,
 * then given a rectangle. That rectangle is placed relative to the container's inner rect, or, for
 * vertical axes, to the axis origin mapped through the other axis. Layout then runs with a
 * temporary content rectangle and an optional other-side rect stored on the render context.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ValueAxisLayout : CartesianLayoutPolicy
    {
        /// <summary>
        /// Share of an axis's width used for insets and offsets, read from an embedded table.
        /// </summary>
        private static readonly double ScaleFactor = EmbeddedArrays.GetDouble(27);

        public ValueAxisLayout(IPaddedItem view) : base(view)
        {
        }

        /// <summary>
        /// The view's own direction, with null treated as false, decides which end is inset; the
        /// IsForward parameter only chooses _setRange or _internalSetRange. For a rect from 0 to
        /// 100, forward gives the range 100 × ScaleFactor to 100, and otherwise 0 to 100 − 100 ×
        /// ScaleFactor.
        /// </summary>
        protected override void SetHorizontalAxisRange(ILabelAxisView view, IRectangle axisRect, bool IsForward)
        {
            var isForward = view._getIsForwardDirection() ?? false;
            if (isForward)
            {
                if (IsForward) view._scaleModel._setRange(new List<double>() { axisRect.left + axisRect.width * ScaleFactor, axisRect.right });
                else view._scaleModel._internalSetRange(new List<double>() { axisRect.left + axisRect.width * ScaleFactor, axisRect.right });
            }
            else
            {
                if (IsForward) view._scaleModel._setRange(new List<double>() { axisRect.left, axisRect.right - axisRect.width * ScaleFactor });
                else view._scaleModel._internalSetRange(new List<double>() { axisRect.left, axisRect.right - axisRect.width * ScaleFactor });
            }
        }

        protected override void LayoutVerticalAxisView(ILabelAxisView view, IChartRenderer context, IRectangle scaleRect, IRenderContext c, LabelBounds containerRect, IRectangle size, IRectangle plotRect, ILabelAxisView otherView)
        {
            var axisSize = GeometryFactory.buildSize(size.width, scaleRect.height);
            // The measure result holds the axis's preferred height at index 0 and the other side's
            // preferred height at index 1.
            var measureResult = MeasureVerticalSize(view, axisSize, context);
            var axisPreferedHeight = ArrayExtensions.Get(measureResult, 0);
            var otherAxisPreferedHeight = ArrayExtensions.Get(measureResult, 1);
            var labelPosition = view.getViewPosition();
            var viewTitlePosition = view.getLabelPosition();
            var hasOtherSide = view._hasOtherSide();
            var containerLayoutSize = ComputeInnerRect(scaleRect, containerRect);

            double? _originValue = view._getAcutalOrigin();
            double? otherViewValue = null;
            // With an origin and a partner axis, the origin is mapped through the partner's scale
            // into the coordinate that anchors this axis.
            if (_originValue != null && otherView != null)
            {
                otherViewValue = otherView._scaleModel._value(_originValue);
            }
            var isForward = view._getIsForwardDirection() ?? false;

            // Forward axes start a ScaleFactor share of the width to the right; the others start
            // at the left edge. The top is set below.
            var rect = isForward ? GeometryFactory.buildRectangle(size.left + size.width * ScaleFactor, 0, size.width * ScaleFactor, axisPreferedHeight) :
                GeometryFactory.buildRectangle(size.left, 0, size.width * ScaleFactor, axisPreferedHeight);
            var otherAxisRect = hasOtherSide ? GeometryFactory.buildRectangle(size.left, 0, size.width, otherAxisPreferedHeight) : null;
            // An anchored axis sits just above the mapped coordinate for Top and at it for Bottom.
            // Unanchored axes go just outside the container's inner rect, and any other position
            // keeps top 0.
            if (otherViewValue != null)
            {
                if (labelPosition == Position.Top)
                {
                    rect.top = (double)(otherViewValue - axisPreferedHeight);
                }
                else if (labelPosition == Position.Bottom)
                {
                    rect.top = (double)(otherViewValue);

                }

            }
            else
            {
                if (labelPosition == Position.Top)
                {
                    rect.top = containerLayoutSize.top - axisPreferedHeight;
                }
                else if (labelPosition == Position.Bottom)
                {
                    rect.top = containerLayoutSize.bottom;
                }
            }
            // The other-side rect is always placed against the container's inner rect and follows
            // the title position, not the label position.
            if (otherAxisRect != null)
            {
                if (viewTitlePosition == Position.Top)
                {
                    otherAxisRect.top = containerLayoutSize.top - otherAxisPreferedHeight;
                }
                else if (viewTitlePosition == Position.Bottom)
                {
                    otherAxisRect.top = (containerLayoutSize.bottom);
                }
            }
            // The content rectangle is published on the shared context only for this _layout call
            // and reset to null afterwards; _otherSideRect is overwritten on every call.
            c._lineCartesianCoordinateSystemContent = GeometryFactory.buildRectangle(size.left, size.top, size.width, plotRect.height);

            if (hasOtherSide)
                c._otherSideRect = otherAxisRect;
            else c._otherSideRect = null;


            view._layout(context, rect, c);
            c._lineCartesianCoordinateSystemContent = null;
        }

        protected override void LayoutHorizontalAxisView(ILabelAxisView view, IChartRenderer context, IRectangle scaleRect, IRenderContext c, LabelBounds containerRect, IRectangle size, IRectangle plotRect, ILabelAxisView otherView)
        {

            var axisSize = GeometryFactory.buildSize(scaleRect.width, size.height);
            var measureResult = MeasureHorizontalSize(view, axisSize, context);
            var axisPreferedHeight = ArrayExtensions.Get(measureResult, 0);
            var otherAxisPreferedHeight = ArrayExtensions.Get(measureResult, 1);

            var labelPosition = view.getViewPosition();
            var viewTitlePosition = view.getLabelPosition();
            var hasOtherSide = view._hasOtherSide();
            var containerLayoutSize = ComputeInnerRect(scaleRect, containerRect);

            // Width comes from size.height and height from the preferred height, offset right by a
            // ScaleFactor share of size.width; a Left position then shifts the rect left by its
            // preferred height.
            var rect = GeometryFactory.buildRectangle(size.left + size.width * ScaleFactor, size.top, size.height, axisPreferedHeight);
            var otherAxisRect = hasOtherSide ? GeometryFactory.buildRectangle(0, size.top, size.height, otherAxisPreferedHeight) : null;
            if (labelPosition == Position.Left)
            {
                rect.left -= axisPreferedHeight;
            }
            // Placing the other-side rect also moves the right or left edge of the caller's
            // containerRect in place by the other side's preferred height.
            if (otherAxisRect != null)
            {
                if (viewTitlePosition == Position.Right)
                {
                    otherAxisRect.left = containerLayoutSize.right;
                    containerRect._right -= otherAxisPreferedHeight;
                }
                else if (viewTitlePosition == Position.Left)
                {
                    otherAxisRect.left = containerLayoutSize.left - otherAxisPreferedHeight;
                    containerRect.Left -= otherAxisPreferedHeight;
                }
            }
            // Unlike the vertical case, the content rectangle uses the plot width together with
            // the given size's height.
            c._lineCartesianCoordinateSystemContent = GeometryFactory.buildRectangle(size.left, size.top, plotRect.width, size.height);

            if (hasOtherSide)
                c._otherSideRect = otherAxisRect;
            else c._otherSideRect = null;


            view._layout(context, rect, c);
            c._lineCartesianCoordinateSystemContent = null;
        }
    }
}
