/*
 * Measures and positions the tick labels of a chart axis. _measure swaps the available area for
 * non-horizontal axes, gets the largest label size from _calculateMaxLabelSize, and grows that
 * size to the bounding box of a label rotated by the axis angle. _layout measures each label, then
 * places it at its tick's scale coordinate. It anchors a rotated rectangle and a layout rectangle
 * at a connecting point chosen by orientation, alignment and inside or outside placement.
 * _calculateLabelSize, _measure and _layout apply text styles between context.beginTransform and
 * restoreTransform. MeasureWrappedLabel and ComputeWrapSize work out the size each label may wrap
 * into.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Has no fields: every method works only from its arguments and the axis view it is given.
    /// </summary>
    internal class AxisLabelLayout2 : ITickLabelLayoutPolicy
    {
        /// <summary>
        /// Returns the maximum of each dimension separately, so width and height may come from
        /// different labels. For example, labels of 40x10 and 20x30 give 40x30. An empty list gives
        /// 0x0.
        /// </summary>
        public virtual ISize _calculateMaxLabelSize(
            IAxisView self,
            List<IAxisPart> labels,
            IAxisLabelLayoutPolicy layoutInfo,
            IChartRenderer context,
            ISize labelArea)
        {
            var maxLabelSize = default(ISize);

            var defaultLabelPadding = GetLabelPadding(self);
            // This is the padding across the axis: top plus bottom for horizontal axes, left plus
            // right otherwise. It is taken off the fallback limit's height below.
            var defaultLabelPadding_Sum = IsHorizontal(self) ? defaultLabelPadding.top + defaultLabelPadding.bottom : defaultLabelPadding.left + defaultLabelPadding.right;

            var labelAngle = self._getCorrectAngle();
            // A null axis angle is treated as 0, an unrotated label.
            var angle = labelAngle == null ? 0 : (double)labelAngle;

            var result = GeometryFactory.buildSize(0, 0);
            foreach (var label in labels)
            {
                // Reset for each label so that a Width-overflow label is measured with a null
                // limit, not with the limit left by the previous label.
                maxLabelSize = null;
                label._setAutoOverflow(self._autoOverflow);
                // Width-overflow labels skip wrapping and are measured with a null size limit.
                if (label._textOverflow() != GrapeCity.DataVisualization.Core.Options.TextOverflow.Width)
                {
                    maxLabelSize = MeasureWrappedLabel(self, layoutInfo, context, labelArea, label, labels.Count, angle);
                    // MeasureWrappedLabel returns null when an Ellipsis label cannot wrap into the
                    // computed size. The whole label area minus the padding then serves as the
                    // limit.
                    if (maxLabelSize == null)
                    {
                        maxLabelSize = labelArea.clone();
                        maxLabelSize.height -= defaultLabelPadding_Sum;
                    }
                }
                var labelSize = label._measure(context, maxLabelSize)._size;
                if (result.width < labelSize.width)
                {
                    result.width = labelSize.width;
                }
                if (result.height < labelSize.height)
                {
                    result.height = labelSize.height;
                }
            }
            return result;
        }
        /// <summary>
        /// Measures a single label with the same wrapping limit the bulk methods use. textStyle is
        /// applied before labelStyle, so labelStyle settings are applied last.
        /// </summary>
        public ISize _calculateLabelSize(
            IAxisView self,
            IAxisPart label,
            IAxisLabelLayoutPolicy layoutInfo,
            IChartRenderer context,
            ISize labelArea)
        {
            var labelArea_ = default(ISize);
            var labelAngle = default(double?);
            var labels = self._majorTickLabelViews();
            // A label that is not one of the axis's major tick label views gets 0x0. Returning
            // here, before beginTransform, keeps the begin and restore calls paired.
            if (labels.IndexOf(label) == -1)
            {
                return GeometryFactory.buildSize(0, 0);
            }
            context.beginTransform();
            ChartStyleConverter._applyTextStyleOption(context, self._getDefinition()._option.textStyle);
            ChartStyleConverter._applyTextStyleOption(context, self._getDefinition()._option.labelStyle);
            labelArea_ = null;
            labelAngle = self._getCorrectAngle();
            var angle = labelAngle == null ? 0 : (double)labelAngle;
            label._setAutoOverflow(self._autoOverflow);
            if (label._textOverflow() != GrapeCity.DataVisualization.Core.Options.TextOverflow.Width)
            {
                // labels.Count is the number of major tick labels. ComputeWrapSize divides the
                // length along the axis by it to get each label's share.
                labelArea_ = MeasureWrappedLabel(self, layoutInfo, context, labelArea, label, labels.Count, angle);
            }
            // The size is read before restoreTransform, so it reflects the styles applied above.
            var result = label._measure(context, labelArea_)._size;
            context.restoreTransform();
            return result;
        }
        /// <summary>
        /// Unlike _layout and _calculateLabelSize, this method applies only labelStyle before
        /// measuring.
        /// </summary>
        public virtual ISize _measure(
            IAxisView self,
            List<IAxisPart> labels,
            IAxisLabelLayoutPolicy layoutInfo,
            IChartRenderer context,
            ISize labelArea)
        {

            double width = default;
            double height = default;
            double rotation = default;
            double? labelAngle = default;
            double angle = default;

            context.beginTransform();
            ChartStyleConverter._applyTextStyleOption(context, self._getDefinition()._option.labelStyle);

            // For a non-horizontal axis the width and height of the area are swapped. For example,
            // an area 80 wide and 300 high becomes 300x80 before the labels are measured.
            if (!IsHorizontal(self))
            {
                labelArea = GeometryFactory.buildSize(labelArea.height, labelArea.width);
            }

            var labelsSize = _calculateMaxLabelSize(self, labels, layoutInfo, context, labelArea);

            labelAngle = self._getCorrectAngle();
            angle = (double)labelAngle;
            rotation = angle * Math.PI / 180;

            // For a nonzero angle the size grows to the bounding box of the rotated label. For
            // example, 40x10 at 30° (sin 0.5, cos about 0.866) gives height 40·0.5 + 10·0.866 ≈
            // 28.66 and width 40·0.866 + 10·0.5 ≈ 39.64.
            if (angle == 0)
            {
                height = labelsSize.height;
                width = labelsSize.width;
            }
            else
            {
                height = labelsSize.width * (Math.Abs(Math.Sin(rotation))) + labelsSize.height * Math.Abs(Math.Cos(rotation));
                width = labelsSize.width * (Math.Abs(Math.Cos(rotation))) + labelsSize.height * (Math.Abs(Math.Sin(rotation)));
            }

            var result = GeometryFactory.buildSize(width, height);
            context.restoreTransform();
            return result;
        }

        /// <summary>
        /// Works in two passes. The first pass measures every label and finds the largest width and
        /// height. The second pass reads each label's stored measure info back and places the
        /// label, so the second pass depends on the first having run.
        /// </summary>
        public virtual void _layout(
            IAxisView self,
            List<IAxisPart> labels,
            IAxisLabelLayoutPolicy layoutInfo,
            IChartRenderer context,
            IRectangle labelArea,
            IRenderContext command)
        {
            ISize maxLabelSize = default;

            context.beginTransform();
            ChartStyleConverter._applyTextStyleOption(context, self._getDefinition()._option.textStyle);
            ChartStyleConverter._applyTextStyleOption(context, self._getDefinition()._option.labelStyle);

            var labelAngle = self._getCorrectAngle();
            var angle = labelAngle == null ? 0 : (double)labelAngle;
            // isVertical is true when the axis orientation is Horizontal. In that branch labels
            // are positioned by their x coordinate.
            var isVertical = IsHorizontal(self);
            var padding = GetLabelPadding(self);
            var isLabelOutside = IsOutsideLabel(self);
            var maxWidth = 0.0;
            var maxHeight = 0.0;

            foreach (var label in labels)
            {
                var labelPosition = self._labels();
                // The position is read from the axis, not from the label, so either every label is
                // measured or none is. With None, the second pass uses a 0x0 size.
                if (labelPosition == GrapeCity.DataVisualization.Options.AxisPosition.None)
                {
                    continue;
                }
                label._setAutoOverflow(self._autoOverflow);
                maxLabelSize = MeasureWrappedLabel(self, layoutInfo, context, labelArea.size, label, labels.Count, angle);
                label._measure(context, maxLabelSize);
                // The size is read back from the text view, the same stored value the second pass
                // reads.
                var labelSize = label._textView()._getMeasureInfo()._size;
                maxWidth = Math.Max(labelSize.width, maxWidth);
                maxHeight = Math.Max(labelSize.height, maxHeight);
            }

            var angleRad = HashHelper._degreeToRadian(angle);

            // maxWidth becomes the horizontal extent of the largest label after rotation. It is
            // capped by the label area width minus the padding on the side the labels sit against.
            // For example, 50x12 at 0° gives 50, and with an area width of 40 and padding of 5 the
            // cap brings it to 35.
            maxWidth = Math.Min(isLabelOutside == true ? (labelArea.width - padding.right) : (labelArea.width - padding.left),
                                maxWidth * Math.Cos(Math.Abs(angleRad)) + maxHeight * Math.Sin(Math.Abs(angleRad)));


            foreach (var label in labels)
            {
                var labelPosition = self._labels();
                var labelSize = labelPosition == GrapeCity.DataVisualization.Options.AxisPosition.None
                    ? GeometryFactory.buildSize(0, 0)
                    : label._textView()._getMeasureInfo()._size;
                var connectingPoint = default(IPoint2);

                var tickValue = label.Tick;
                if (isVertical)
                {
                    // A tick without a numeric scale position (null or NaN) is hidden and skipped,
                    // so it gets no rectangle or layout.
                    var x = self._scaleModel._value(tickValue);
                    if (x == null || NumberUtil.isNaN(x))
                    {
                        label._visible = false;
                        continue;
                    }
                    connectingPoint = GeometryFactory.buildPoint((double)x, 0);
                    if (isLabelOutside)
                    {
                        // Outside labels hang from the top edge of the area plus the top padding
                        // and are laid out with BuildLowerRect. Inside labels rise from the bottom
                        // edge minus the bottom padding and are laid out with BuildRightRect.
                        connectingPoint.y = labelArea.top + padding.top;
                        label._setRotatedRectangle(RotatedRectangle._fromTopConnectingPoint(connectingPoint, labelSize, angleRad));
                        label._setTextLocation(connectingPoint);
                        label._setTextAngle(angle);
                        label._layout(context, BuildLowerRect(connectingPoint, labelSize, angle), command);
                    }
                    else
                    {
                        connectingPoint.y = labelArea.bottom - padding.bottom;
                        label._setRotatedRectangle(RotatedRectangle._fromBottomConnectingPoint(connectingPoint, labelSize, angleRad));
                        label._setTextLocation(connectingPoint);
                        label._setTextAngle(angle);
                        label._layout(context, BuildRightRect(connectingPoint, labelSize, angle), command);
                    }
                }
                else/** horizontal */
                {
                    var y = self._scaleModel._value(tickValue);
                    if (y == null || NumberUtil.isNaN(y))
                    {
                        label._visible = false;
                        continue;
                    }
                    // A band maxWidth wide is placed flush with the right edge, minus the right
                    // padding, for outside labels, or with the left edge, plus the left padding,
                    // otherwise. The alignment or the default then picks a point within the band.
                    var labelArea_ = isLabelOutside == true
                        ? GeometryFactory.buildRectangle(labelArea.right - padding.right - maxWidth, labelArea.top, maxWidth, labelArea.height)
                        : GeometryFactory.buildRectangle(labelArea.left + padding.left, labelArea.top, maxWidth, labelArea.height);
                    var align = self._getDefinition()._option.labelAlignment;
                    connectingPoint = GeometryFactory.buildPoint(0, (double)y);
                    // An explicit labelAlignment takes precedence over the outside or inside
                    // anchoring used in the else branch.
                    if (align != null)
                    {
                        if (align == GrapeCity.DataVisualization.Options.HAlign.Start)
                        {
                            connectingPoint.x = labelArea_.left;
                            label._setRotatedRectangle(RotatedRectangle._fromLeftConnectingPoint(connectingPoint.clone(), labelSize, angleRad));
                            label._setTextLocation(connectingPoint.clone());
                            label._setTextAngle(angle);
                            label._layout(context, BuildUpperRect(connectingPoint.clone(), labelSize, angle), command);
                        }
                        else if (align == GrapeCity.DataVisualization.Options.HAlign.Center)
                        {
                            connectingPoint.x = labelArea_.center.x;
                            label._setRotatedRectangle(new RotatedRectangle(connectingPoint.x, connectingPoint.y, labelSize.width, labelSize.height, angleRad));
                            label._setTextLocation(connectingPoint.clone());
                            label._setTextAngle(angle);
                            // Centers the layout rectangle on the connecting point. For example,
                            // 30x8 at (50,20) gives a rectangle at (35,16) of size 30x8.
                            label._layout(context, GeometryFactory.buildRectangle(connectingPoint.x - labelSize.width / 2.0, connectingPoint.y - labelSize.height / 2.0, labelSize.width, labelSize.height), command);
                        }
                        else if (align == GrapeCity.DataVisualization.Options.HAlign.End)
                        {
                            connectingPoint.x = labelArea_.right;
                            label._setRotatedRectangle(RotatedRectangle._fromRightConnectingPoint(connectingPoint.clone(), labelSize, angleRad));
                            label._setTextLocation(connectingPoint.clone());
                            label._setTextAngle(angle);
                            label._layout(context, BuildLeftRect(connectingPoint.clone(), labelSize, angle), command);
                        }
                        // Clipping is cleared on each layout. It is set again only for
                        // Width-overflow labels whose rotated bounds are wider than the whole
                        // label area, which limits drawing to the area's width over the label's
                        // own vertical extent.
                        if (label is ILabelClippingView)
                        {
                            var customlabel = label as ILabelClippingView;
                            customlabel._setClipping(null);
                            if (label._textOverflow() == GrapeCity.DataVisualization.Core.Options.TextOverflow.Width)
                            {
                                var rect = (label._getRotatedRectangle() as RotatedRectangle).getBoundRectangle();
                                if (rect.width > labelArea.width)
                                {
                                    var region = RegionBuilder.defaultRegionBuilder.buildRectangleRegion(
                                        labelArea.left,
                                        rect.top,
                                        labelArea.width,
                                        rect.height);
                                    customlabel._setClipping(region);
                                }
                            }
                        }
                    }
                    else
                    {
                        // Without an alignment, outside labels end at the band's right edge
                        // through BuildLeftRect, and inside labels start at the band's left edge
                        // through BuildUpperRect.
                        if (isLabelOutside)
                        {
                            connectingPoint.x = labelArea_.right;
                            label._setRotatedRectangle(RotatedRectangle._fromRightConnectingPoint(connectingPoint.clone(), labelSize, angleRad));
                            label._setTextLocation(connectingPoint.clone());
                            label._setTextAngle(angle);
                            label._layout(context, BuildLeftRect(connectingPoint.clone(), labelSize, angle), command);
                        }
                        else
                        {
                            connectingPoint.x = labelArea_.left;
                            label._setRotatedRectangle(RotatedRectangle._fromLeftConnectingPoint(connectingPoint.clone(), labelSize, angleRad));
                            label._setTextLocation(connectingPoint.clone());
                            label._setTextAngle(angle);
                            label._layout(context, BuildUpperRect(connectingPoint.clone(), labelSize, angle), command);
                        }
                    }
                }
            }

            context.restoreTransform();
        }

        /// <summary>
        /// Returns true only when the axis sits at the End position and its label position is not
        /// Outside. An Outside label setting always yields false.
        /// </summary>
        protected bool IsOutsideLabel(IAxisView a)
        {
            if (a._labels() == GrapeCity.DataVisualization.Options.AxisPosition.Outside)
            {
                return false;
            }
            return a._position() == GrapeCity.DataVisualization.Options.AxisPosition.End;
        }

        protected bool IsHorizontal(IAxisView a)
        {
            return a._getDefinition()._orientation == GrapeCity.DataVisualization.Options.Orientation.Horizontal;
        }

        /// <summary>
        /// With no labelStyle padding, the definition's default padding is used on all four sides.
        /// When padding is given, any side it leaves null becomes 0, not the default. For example,
        /// a padding with only left = 4 gives (4, 0, 0, 0).
        /// </summary>
        protected IBoundingBox GetLabelPadding(IAxisView a)
        {
            var left = 0.0;
            var top = 0.0;
            var right = 0.0;
            var bottom = 0.0;
            var labelStyle = a._getDefinition()._option.labelStyle;
            bool isLabelPaddingNull = labelStyle?.padding == null;
            var padding = isLabelPaddingNull == true ? null : labelStyle.padding;
            if (padding == null)
            {
                var labelPaddingDefault = a._getDefinition()._getDefaultLabelPadding();
                return new LabelPadding(labelPaddingDefault, labelPaddingDefault, labelPaddingDefault, labelPaddingDefault);
            }
            if (padding.left != null)
            {
                left = padding.left.value;
            }
            if (padding.top != null)
            {
                top = padding.top.value;
            }
            if (padding.right != null)
            {
                right = padding.right.value;
            }
            if (padding.bottom != null)
            {
                bottom = padding.bottom.value;
            }
            return new LabelPadding(left, top, right, bottom);
        }

        /// <summary>
        /// The angle parameter receives the label count, and the length along the axis is divided
        /// by it to get each label's share. For example, a horizontal area of 600x50 with 6 labels
        /// gives 100x50 at labelAngle 0. A count of 0 makes the share infinite, or NaN when the
        /// length is 0.
        /// </summary>
        private ISize ComputeWrapSize(
            IAxisView a,
            ISize size,
            ISize labelSizeForNonWrapping,
            double angle,
            double labelAngle)
        {
            var result = size.clone();
            double newWidth;
            double newHeight;
            double rad;

            if (IsHorizontal(a))
            {
                newWidth = size.width / angle;
                newHeight = size.height;
            }
            else
            {
                newWidth = size.height;
                newHeight = size.width / angle;
            }
            // rad holds, in degrees, the arc cosine of the unwrapped label height divided by the
            // share width. A ratio outside -1 to 1 gives NaN.
            rad = Math.Acos(labelSizeForNonWrapping.height / newWidth) * 180 / Math.PI;

            // An unrotated label keeps the share as its width.
            if (labelAngle == 0)
            {
                result = GeometryFactory.buildSize(newWidth, newHeight);
                return result;
            }

            // Every branch from here on returns the swapped size (newHeight, newWidth). For
            // example, the 100x50 share above becomes 50x100 for any nonzero labelAngle.
            if (labelAngle >= EmbeddedArrays.GetDouble(17) || labelAngle <= EmbeddedArrays.GetDouble(88))
            {
                result = GeometryFactory.buildSize(newHeight, newWidth);
                return result;
            }

            if (NumberUtil.isNaN(rad))
            {
                result = GeometryFactory.buildSize(newHeight, newWidth);
                return result;
            }

            if (Math.Abs(rad) >= Math.Abs(labelAngle))
            {
                result = GeometryFactory.buildSize(newHeight, newWidth);
                return result;
            }

            result = GeometryFactory.buildSize(newHeight, newWidth);
            return result;
        }

        /// <summary>
        /// Places the rectangle from the point rightward. Near 0° (magnitude below the
        /// GetDouble(48) threshold) it is centered vertically on the point: at point (10,20) a 30x8
        /// label gives (10,16,30,8). Positive angles put its bottom at the point's y and negative
        /// angles put its top there. Angles past the GetDouble(17) or GetDouble(88) thresholds
        /// delegate, with angle 0, to BuildRightRect or BuildLowerRect.
        /// </summary>
        protected IRectangle BuildUpperRect(
            IPoint2 connectingPoint,
            ISize labelSize,
            double angle)
        {
            if (Math.Abs(angle) < EmbeddedArrays.GetDouble(48))
            {
                return GeometryFactory.buildRectangle(connectingPoint.x, connectingPoint.y - labelSize.height / 2.0, labelSize.width, labelSize.height);
            }
            if (angle > 0)
            {
                if (angle >= EmbeddedArrays.GetDouble(17))
                {
                    return BuildRightRect(connectingPoint, labelSize, 0);
                }
                return GeometryFactory.buildRectangle(connectingPoint.x, connectingPoint.y - labelSize.height, labelSize.width, labelSize.height);
            }
            else
            {
                if (angle <= EmbeddedArrays.GetDouble(88))
                {
                    return BuildLowerRect(connectingPoint, labelSize, 0);
                }
                return GeometryFactory.buildRectangle(connectingPoint.x, connectingPoint.y, labelSize.width, labelSize.height);
            }
        }
        /// <summary>
        /// Mirrors BuildUpperRect: the rectangle ends at the point's x. Near 0°, point (10,20) with
        /// size 30x8 gives (-20,16,30,8). Angles past the thresholds delegate, with angle 0, to
        /// BuildLowerRect or BuildRightRect.
        /// </summary>
        protected IRectangle BuildLeftRect(
            IPoint2 connectingPoint,
            ISize labelSize,
            double angle)
        {
            if (Math.Abs(angle) < EmbeddedArrays.GetDouble(48))
            {
                return GeometryFactory.buildRectangle(connectingPoint.x - labelSize.width, connectingPoint.y - labelSize.height / 2.0, labelSize.width, labelSize.height);
            }
            if (angle > 0)
            {
                if (angle >= EmbeddedArrays.GetDouble(17))
                {
                    return BuildLowerRect(connectingPoint, labelSize, 0);
                }
                return GeometryFactory.buildRectangle(connectingPoint.x - labelSize.width, connectingPoint.y, labelSize.width, labelSize.height);
            }
            else
            {
                if (angle <= EmbeddedArrays.GetDouble(88))
                {
                    return BuildRightRect(connectingPoint, labelSize, 0);
                }
                return GeometryFactory.buildRectangle(connectingPoint.x - labelSize.width, connectingPoint.y - labelSize.height, labelSize.width, labelSize.height);
            }

        }
        /// <summary>
        /// Near 0° the rectangle is centered horizontally and starts at the point's y: point
        /// (10,20) with size 30x8 gives (-5,20,30,8). A positive angle starts it at the point and a
        /// negative angle ends it at the point's x. Angles past the thresholds delegate, with angle
        /// 0, to BuildUpperRect or BuildLeftRect.
        /// </summary>
        protected IRectangle BuildLowerRect(
            IPoint2 connectingPoint,
            ISize labelSize,
            double angle)
        {
            if (Math.Abs(angle) < EmbeddedArrays.GetDouble(48))
            {
                return GeometryFactory.buildRectangle(connectingPoint.x - labelSize.width / 2.0, connectingPoint.y, labelSize.width, labelSize.height);
            }
            if (angle > 0)
            {
                if (angle >= EmbeddedArrays.GetDouble(17))
                {
                    return BuildUpperRect(connectingPoint, labelSize, 0);
                }
                return GeometryFactory.buildRectangle(connectingPoint.x, connectingPoint.y, labelSize.width, labelSize.height);
            }
            else
            {
                if (angle <= EmbeddedArrays.GetDouble(88))
                {
                    return BuildLeftRect(connectingPoint, labelSize, 0);
                }
                return GeometryFactory.buildRectangle(connectingPoint.x - labelSize.width, connectingPoint.y, labelSize.width, labelSize.height);
            }
        }
        /// <summary>
        /// Near 0° the rectangle is centered horizontally and ends at the point's y: point (10,20)
        /// with size 30x8 gives (-5,12,30,8). Angles past the thresholds delegate, with angle 0, to
        /// BuildLeftRect or BuildUpperRect.
        /// </summary>
        protected IRectangle BuildRightRect(
            IPoint2 connectingPoint,
            ISize labelSize,
            double angle)
        {
            if (Math.Abs(angle) < EmbeddedArrays.GetDouble(48))
            {
                return GeometryFactory.buildRectangle(connectingPoint.x - labelSize.width / 2.0, connectingPoint.y - labelSize.height, labelSize.width, labelSize.height);
            }
            if (angle > 0)
            {
                if (angle >= EmbeddedArrays.GetDouble(17))
                {
                    return BuildLeftRect(connectingPoint, labelSize, 0);
                }
                return GeometryFactory.buildRectangle(connectingPoint.x - labelSize.width, connectingPoint.y - labelSize.height, labelSize.width, labelSize.height);
            }
            else
            {
                if (angle <= EmbeddedArrays.GetDouble(88))
                {
                    return BuildUpperRect(connectingPoint, labelSize, 0);
                }
                return GeometryFactory.buildRectangle(connectingPoint.x, connectingPoint.y - labelSize.height, labelSize.width, labelSize.height);
            }
        }

        /// <summary>
        /// Returns null for Width-overflow labels and for Ellipsis labels that _canLabelWrap
        /// rejects, and otherwise returns the wrap size from ComputeWrapSize. The label is first
        /// measured with a null limit to get its unwrapped size, so callers measure it again with
        /// the returned limit.
        /// </summary>
        protected ISize MeasureWrappedLabel(
            IAxisView a,
            IAxisLabelLayoutPolicy layoutInfo,
            IChartRenderer context,
            ISize size,
            IAxisLabelView label,
            double labelsCount,
            double labelAngle)
        {
            var result = default(ISize);
            var defaultLabelPadding = GetLabelPadding(a);
            var isVertical = IsHorizontal(a);
            var defaultLabelPadding_Sum = isVertical == true ? defaultLabelPadding.top + defaultLabelPadding.bottom : defaultLabelPadding.left + defaultLabelPadding.right;
            result = null;
            if (label._textOverflow() != GrapeCity.DataVisualization.Core.Options.TextOverflow.Width)
            {
                var labelSizeForNonWrapping = label._measure(context, null)._size;
                // The area is swapped for non-horizontal axes, then the padding across the axis is
                // taken off its height before the length is divided among the labels.
                var availLabelSize = isVertical == true ? size.clone() : GeometryFactory.buildSize(size.height, size.width);
                availLabelSize.height -= defaultLabelPadding_Sum;
                result = ComputeWrapSize(a, availLabelSize, labelSizeForNonWrapping, labelsCount, labelAngle);
                if (label._textOverflow() == GrapeCity.DataVisualization.Core.Options.TextOverflow.Ellipsis)
                {
                    if (!label._canLabelWrap(layoutInfo, context, result))
                    {
                        result = null;
                    }
                }
            }
            return result;
        }
    }
}
