/*
 * Lays out, measures and draws one axis of a polar chart. GetOrientation picks between two kinds
 * of axis. In the isRadial kind, scale values become distances along a ray at the base angle, and
 * grid lines are arcs. In the other kind, scale values become angles around the center, and grid
 * lines are spokes. _measure sizes the axis band from the largest tick label, tick marks, axis
 * line, title and padding, and keeps the label size for _shape. OnLayoutRender empties the tick
 * and grid lists, rebuilds every view from the center, radius, sweep and angle fields set
 * beforehand, then hides colliding labels.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// The geometry fields below (center, radius, inner radius, sweep, start angle and the two
    /// origin overrides) are plain state that callers set before layout. Every layout method reads
    /// them, so they must be current before OnLayoutRender runs.
    /// </summary>
    internal class AxisViewBase : dys<ILayoutContext, ICoordinateSystemView>, IRadialAxisView, IAxisView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IIdentifiableView, IDimensionApplier, IAxisModel, ITickBuilder, ILabelTraversal
    {
        /// <summary>
        /// Holds the angle in the unit passed to MathHelper.cos and sin. The degree accessors
        /// convert to and from it through MathHelper.PI and a stored constant.
        /// </summary>
        private double startAngle;
        /// <summary>
        /// When set, replaces _startAngle() as the ray angle used by tick labels, tick marks and
        /// grid lines.
        /// </summary>
        private double? originAngle;
        /// <summary>
        /// When set, replaces the computed axis radius in LayoutTickLabels and GetTickRadius.
        /// </summary>
        private double? originRadius;
        /// <summary>
        /// Written only at the end of _measure and read by GetLabelExtent. _shape therefore depends
        /// on a prior _measure call to have a label size to work from.
        /// </summary>
        protected ISize maxLabelSize;
        private double axisLabelHeight;
        /// <summary>
        /// Built in the constructor with this view as its owner. LayoutLabels lays it out and
        /// DrawAxisForeground renders it.
        /// </summary>
        private readonly IAxisLineWidthProvider axisLine;
        private double axisSize;
        private double centerX;
        private double centerY;
        /// <summary>
        /// Outer radius in drawing units. _innerRadius is applied as a multiplier of this value,
        /// not as a separate length.
        /// </summary>
        private double radius;
        private double innerRadius;
        /// <summary>
        /// Sweep of the arc grid lines. It starts as a full turn (HashHelper.TwoPi), and a NaN
        /// value is replaced when the arcs are built.
        /// </summary>
        private double sweep;
        /// <summary>
        /// Added to each tick value before scale mapping, but only on the isRadial branch. Angular
        /// ticks ignore it.
        /// </summary>
        private double radiusOffset;

        /// <summary>
        /// Filled by _measure with the band thickness that labels, tick marks and label padding
        /// need; the title is not included.
        /// </summary>
        public double _axisLabelHeight
        {
            get
            {
                return axisLabelHeight;
            }
            set
            {
                axisLabelHeight = value;
            }
        }

        /// <summary>
        /// axisLine is created last because PieSliceElement receives this view. The other fields
        /// start at stored defaults, and sweep starts at a full circle.
        /// </summary>
        public AxisViewBase(ICoordinateSystemView view, ILayoutContext context) : base(view, context)
        {
            radiusOffset = EmbeddedArrays.GetDouble(0);
            _axisLabelHeight = EmbeddedArrays.GetDouble(0);
            _axisSize = EmbeddedArrays.GetDouble(0);
            startAngle = EmbeddedArrays.GetDouble(0);
            sweep = HashHelper.TwoPi;
            innerRadius = EmbeddedArrays.GetDouble(0);
            axisLine = new PieSliceElement(this);
        }

        /// <summary>
        /// Converts the stored start angle into degrees using MathHelper.PI and a stored constant.
        /// _setStartAngleDegree applies the inverse conversion.
        /// </summary>
        public double _getStartAngleDegree()
        {
            return startAngle * EmbeddedArrays.GetDouble(19) / MathHelper.PI;
        }

        public void _setStartAngleDegree(double degree)
        {
            startAngle = degree * MathHelper.PI / EmbeddedArrays.GetDouble(19);
        }

        /// <summary>
        /// Effective start angle: the stored angle plus a fixed rotation built from MathHelper.PI
        /// and stored constants. All layout and _shape use this value, not the raw field.
        /// </summary>
        public double _startAngle()
        {
            return startAngle + MathHelper.PI * EmbeddedArrays.GetDouble(26) / EmbeddedArrays.GetDouble(24);
        }

        public double? _getOriginAngle()
        {
            return originAngle;
        }

        public void _setOriginAngle(double? angle)
        {
            originAngle = angle;
        }

        public double? _getOriginRadius()
        {
            return originRadius;
        }

        public void _setOriginRadius(double? value)
        {
            originRadius = value;
        }

        protected override bool IsReversed()
        {
            // Uses the reversed flag from the axis option when it is set, and a stored default
            // otherwise.
            return definition._option.reversed != null ? definition._option.reversed.Value : EmbeddedArrays.GetInt(0) != 0;
        }

        /// <summary>
        /// Builds the rotated rectangle that covers the isRadial axis band. Its height is the
        /// radial span between the inner and outer radius. Its width is GetLabelExtent. Its center
        /// starts on the ray at _startAngle, is pulled in from the outer radius by a share of the
        /// span, and is pushed sideways, perpendicular to the ray, by a share of the label extent.
        /// The origin overrides are not applied here.
        /// </summary>
        public override IShape _shape()
        {
            double angle = _startAngle();
            double height = (EmbeddedArrays.GetDouble(1) - _innerRadius) * _radius;
            double width = GetLabelExtent();
            double x = CenterX + MathHelper.cos(angle) * (_radius - height / EmbeddedArrays.GetDouble(24)) + MathHelper.sin(angle) * width / EmbeddedArrays.GetDouble(24);
            double y = CenterY + MathHelper.sin(angle) * (_radius - height / EmbeddedArrays.GetDouble(24)) - MathHelper.cos(angle) * width / EmbeddedArrays.GetDouble(24);
            return new RotatedRectangle(x, y, height, width, angle);
        }

        /// <summary>
        /// Returns how thick the band beside the radial ray must be: the rotated label extent, the
        /// major and minor tick lengths combined through MathHelper.huv, and the top label padding.
        /// Label sizes come from maxLabelSize, so _measure must have run first.
        /// </summary>
        protected double GetLabelExtent()
        {
            // .Value throws when _getCorrectAngle returns null, so a label angle is required here.
            // A NaN angle is handled on the next line.
            double correctAngle = (double)_getCorrectAngle().Value;
            // A NaN label angle falls back to a stored default. The angle is then converted to the
            // trig unit and offset by PI.
            double angle = MathHelper.PI + (NumberUtil.isNaN(correctAngle) ? EmbeddedArrays.GetDouble(0) : correctAngle * MathHelper.PI / EmbeddedArrays.GetDouble(19));
            double majorTickLength = ComputeTickLength(GetMajorTickMark(), GetMajorTickSize());
            double minorTickLength = ComputeTickLength(GetMinorTickMark(), GetMinorTickSize());
            PaddingOption padding = GetLabelPadding();
            // With no padding option, the definition's default padding is used. With one, only the
            // top value counts, and a missing top gives a stored default.
            double labelPadding = padding == null ? definition._getDefaultLabelPadding() : (padding.top != null ? padding.top.value : EmbeddedArrays.GetDouble(0));
            // Projected extent of a rotated label box along one direction. For a 40x10 label,
            // |sin|=1 and |cos|=0 gives 40, while |sin|=0 and |cos|=1 gives 10.
            double labelSize = maxLabelSize.width * MathHelper.abs(MathHelper.sin(angle)) + maxLabelSize.height * MathHelper.abs(MathHelper.cos(angle));
            return labelSize + MathHelper.huv(majorTickLength, minorTickLength) + labelPadding;
        }

        public double _axisSize
        {
            get
            {
                return axisSize;
            }
            set
            {
                axisSize = value;
            }
        }

        public double CenterX
        {
            get
            {
                return centerX;
            }
            set
            {
                centerX = value;
            }
        }

        public double CenterY
        {
            get
            {
                return centerY;
            }
            set
            {
                centerY = value;
            }
        }

        public double _innerRadius
        {
            get
            {
                return innerRadius;
            }
            set
            {
                innerRadius = value;
            }
        }

        public double _radius
        {
            get
            {
                return radius;
            }
            set
            {
                radius = value;
            }
        }

        public double _sweep
        {
            get
            {
                return sweep;
            }
            set
            {
                sweep = value;
            }
        }

        /// <summary>
        /// Axis titles on this view are always RadialAxisLabelView instances bound to it.
        /// </summary>
        protected override ITitleView CreateTitleView()
        {
            return new RadialAxisLabelView(this);
        }

        /// <summary>
        /// The tick label view type follows the orientation: ecc on the isRadial branch, AxisTick
        /// with a null last argument otherwise.
        /// </summary>
        protected override IAxisPart CreateTickLabelView(string text, double tick, ChartValue value, List<ChartValue> values)
        {
            if ((int)GetOrientation() == EmbeddedArrays.GetInt(0))
            {
                return new ecc(this, text, tick, value, values);
            }
            return new AxisTick(this, text, tick, value, values, null);
        }

        public double _getRadiusOffset()
        {
            return radiusOffset;
        }

        public void _setRadiusOffset(double offset)
        {
            radiusOffset = offset;
        }

        /// <summary>
        /// Greedy pass over the label views in order. Each visible label hides the labels that
        /// follow it for as long as they keep intersecting it. The pass stops at the first label
        /// that does not intersect or at a null entry. For example, if A overlaps B and C but not
        /// D, B and C are hidden, then skipped, and D is tested next. A label past a
        /// non-overlapping neighbour is never checked against A.
        /// </summary>
        protected void HideOverlappingLabels(IRenderContext context)
        {
            List<IAxisLabelView> labels = _labelViews();
            int count = labels.Count;
            for (int i = EmbeddedArrays.GetInt(0); i < count; i += EmbeddedArrays.GetInt(1))
            {
                IAxisLabelView label = ArrayExtensions.Get(labels, i);
                if (label == null || !label._isVisible())
                {
                    continue;
                }
                for (int j = i + EmbeddedArrays.GetInt(1); j < count; j += EmbeddedArrays.GetInt(1))
                {
                    IAxisLabelView next = ArrayExtensions.Get(labels, j);
                    if (next == null)
                    {
                        break;
                    }
                    if (!GeometryHelper2._whetherIntersect(label._getRotatedRectangle(), next._getRotatedRectangle()))
                    {
                        break;
                    }
                    next._visible = EmbeddedArrays.GetInt(0) != 0;
                }
            }
            // Labels run around a circle, so the first and last can meet. When they intersect, the
            // last one is hidden. This needs at least a stored minimum count of labels.
            if (count >= EmbeddedArrays.GetInt(2) && GeometryHelper2._whetherIntersect(ArrayExtensions.Get(labels, EmbeddedArrays.GetInt(0))._getRotatedRectangle(), ArrayExtensions.Get(labels, count - EmbeddedArrays.GetInt(1))._getRotatedRectangle()))
            {
                ArrayExtensions.Get(labels, count - EmbeddedArrays.GetInt(1))._visible = EmbeddedArrays.GetInt(0) != 0;
            }
            // After the geometric pass, the overlap policy gets a final say, but only when the
            // render context asks for overlap checking.
            if (context._checkOverlap)
            {
                overlapPolicy._applyOverlap(this);
            }
        }

        /// <summary>
        /// Axis line thickness used to push labels and ticks away from the line. It is the style's
        /// stroke width only when the line is shown, the width is set and not NaN, and the width
        /// exceeds a stored threshold. Every other case returns a stored default.
        /// </summary>
        public double _getAxisLineWidth()
        {
            if (ShowAxisLine())
            {
                StyleOption lineStyle = definition._option.lineStyle;
                double? width = lineStyle != null ? lineStyle.strokeWidth : null;
                if (width.HasValue && !NumberUtil.isNaN(width) && width.Value > EmbeddedArrays.GetInt(1))
                {
                    return (double)width.Value;
                }
            }
            return EmbeddedArrays.GetDouble(0);
        }

        /// <summary>
        /// Measures the axis band thickness. Steps: refresh the scale so ticks are current, measure
        /// the largest label under the axis and label text styles, then add line width, tick
        /// length, title height and padding in turn. Each addition except the title and the axis
        /// line width also goes into _axisLabelHeight.
        /// </summary>
        public override IAxisSizeMeasure _measure(IChartRenderer renderer, ISize available)
        {
            // The scale is refreshed before MeasureLabels so the tick list reflects current data.
            _scaleModel._scale._refresh();
            renderer.beginTransform();
            ChartStyleConverter._applyStyleOption(renderer, GetStyle());
            // Two nested transforms are opened. The inner one is closed after tick length is
            // added, so the title uses only the axis style plus its own title style. The outer one
            // is closed at the end.
            renderer.beginTransform();
            ChartStyleConverter._applyTextStyleOption(renderer, GetTextStyle());
            ChartStyleConverter._applyTextStyleOption(renderer, GetLabelStyle());
            ISize size = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0));
            ISize labelSize = MeasureLabels(renderer);
            double? angle = _getCorrectAngle();
            // The label extent only counts when label placement differs from the stored 'none'
            // value. Otherwise _axisLabelHeight is reset first.
            AxisPosition? labels = _labels();
            if (labels != (AxisPosition)EmbeddedArrays.GetInt(0))
            {
                double labelHeight = labelSize.height;
                // A nonzero label angle replaces the plain height with the rotated projected
                // extent w*|sin|+h*|cos|, using the same formula as GetLabelExtent.
                if (angle.HasValue && angle.Value != EmbeddedArrays.GetDouble(0))
                {
                    double radians = (double)angle.Value * MathHelper.PI / EmbeddedArrays.GetDouble(19);
                    double width = labelSize.width;
                    double height = labelSize.height;
                    labelHeight = width * MathHelper.abs(MathHelper.sin(radians)) + height * MathHelper.abs(MathHelper.cos(radians));
                }
                size.height += labelHeight;
                _axisLabelHeight = labelHeight;
            }
            else
            {
                _axisLabelHeight = EmbeddedArrays.GetDouble(0);
            }
            size.height += _getAxisLineWidth();
            // Major and minor tick lengths are combined through MathHelper.huv and added even when
            // labels are hidden.
            double tickLength = MathHelper.huv(ComputeTickLength(GetMajorTickMark(), GetMajorTickSize()), ComputeTickLength(GetMinorTickMark(), GetMinorTickSize()));
            _axisLabelHeight += tickLength;
            size.height += tickLength;
            ITitleView title = _titleView();
            renderer.restoreTransform();
            if (title != null)
            {
                renderer.beginTransform();
                ChartStyleConverter._applyTextStyleOption(renderer, GetTitleStyle());
                // The title is measured under its own style in a separate transform, so the title
                // style does not leak into the label measurement.
                ISize titleSize = title._measure(renderer, available).Size;
                size.height += titleSize.height;
                renderer.restoreTransform();
            }
            PaddingOption padding = GetLabelPadding();
            double labelPadding;
            // Default padding is scaled by a stored factor to cover both sides. An explicit option
            // sums top and bottom, and a missing side gives a stored default.
            if (padding == null)
            {
                labelPadding = definition._getDefaultLabelPadding() * EmbeddedArrays.GetDouble(24);
            }
            else
            {
                double top = padding.top != null ? padding.top.value : EmbeddedArrays.GetDouble(0);
                double bottom = padding.bottom != null ? padding.bottom.value : EmbeddedArrays.GetDouble(0);
                labelPadding = top + bottom;
            }
            labels = _labels();
            // Padding is added only when labels are shown and the accumulated label and tick
            // height is not the stored default, so an empty band gets no padding.
            if (labels != (AxisPosition)EmbeddedArrays.GetInt(0) && _axisLabelHeight != EmbeddedArrays.GetDouble(0))
            {
                size.height += labelPadding;
                _axisLabelHeight += labelPadding;
            }
            renderer.restoreTransform();
            maxLabelSize = labelSize;
            // An axis whose _position() is 0 reports a size built from stored defaults, regardless
            // of what was measured. Only the first slot of ChartSizes is filled.
            return new ChartSizes((int)_position() == 0 ? GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0)) : size, null, null, null, null);
        }

        /// <summary>
        /// Returns the largest label width and height without touching maxLabelSize or
        /// _axisLabelHeight. It uses the definition's base style in place of GetStyle().
        /// </summary>
        public ISize _measureMaxLabelSize(IChartRenderer renderer)
        {
            renderer.beginTransform();
            ChartStyleConverter._applyStyleOption(renderer, definition._option.style);
            ChartStyleConverter._applyTextStyleOption(renderer, GetTextStyle());
            ChartStyleConverter._applyTextStyleOption(renderer, GetLabelStyle());
            ISize size = MeasureLabels(renderer);
            renderer.restoreTransform();
            return size;
        }

        /// <summary>
        /// Layout order matters. Lists are emptied before the tick and grid methods append to them.
        /// The scale is refreshed before it is read. Labels are laid out before overlap hiding,
        /// because hiding needs their rotated rectangles. The title is laid out last against the
        /// rectangle stored by SetRectangle.
        /// </summary>
        protected override void OnLayoutRender(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            SetRectangle(bounds);
            ITitleView title = _titleView();
            if (title != null)
            {
                // The title is made visible again on every pass, so visibility from a previous
                // pass does not carry over.
                title._visible = EmbeddedArrays.GetInt(1) != 0;
            }
            // These lists are truncated before the tick and grid layout methods append to them, so
            // repeated layout passes do not pile up views.
            ArrayExtensions.setLength(_majorGridLineViews(), EmbeddedArrays.GetDouble(0));
            ArrayExtensions.setLength(_minorGridLineViews(), EmbeddedArrays.GetDouble(0));
            ArrayExtensions.setLength(GetMajorTickViews(), EmbeddedArrays.GetDouble(0));
            ArrayExtensions.setLength(GetMinorTickViews(), EmbeddedArrays.GetDouble(0));
            _scaleModel._scale._refresh();
            LayoutLabels(renderer, bounds, context);
            LayoutTickLabels(renderer, bounds, context);
            LayoutTickMarks(renderer, bounds, context);
            LayoutGridLines(renderer, bounds, context);
            LayoutTitle(renderer, bounds, context);
            // Overlap hiding is skipped when GetOverlappingLabels equals a stored value.
            if ((int)GetOverlappingLabels() != EmbeddedArrays.GetInt(1))
            {
                HideOverlappingLabels(context);
            }
        }

        /// <summary>
        /// Despite its name, this lays out only the axis line element.
        /// </summary>
        protected void LayoutLabels(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            axisLine._layout(renderer, bounds, context);
        }

        /// <summary>
        /// Places each major tick label under the label text style. The isRadial branch offsets
        /// labels sideways from the ray. The other branch places them around the circle and then
        /// shifts them so the box corner nearest the center sits at the computed point.
        /// </summary>
        protected void LayoutTickLabels(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            renderer.beginTransform();
            ChartStyleConverter._applyTextStyleOption(renderer, GetTextStyle());
            ChartStyleConverter._applyTextStyleOption(renderer, GetLabelStyle());
            List<IAxisPart> tickLabels = _majorTickLabelViews();
            double angle = _startAngle();
            // The origin angle, when set, replaces the effective start angle as the ray direction.
            double? originAngleValue = _getOriginAngle();
            if (originAngleValue.HasValue)
            {
                angle = (double)originAngleValue.Value;
            }
            double labelAngle = (double)_getCorrectAngle().Value;
            bool isOuter = (int)_position() == EmbeddedArrays.GetInt(1);
            double majorTickLength = ComputeTickLength(GetMajorTickMark(), GetMajorTickSize());
            double minorTickLength = ComputeTickLength(GetMinorTickMark(), GetMinorTickSize());
            double tickLength = MathHelper.huv(majorTickLength, minorTickLength);
            PaddingOption padding = GetLabelPadding();
            double lineWidth = _getAxisLineWidth();
            bool isRadial = (int)GetOrientation() == EmbeddedArrays.GetInt(0);
            // Outer axes sit on _radius. Other axes sit on the inner radius (_innerRadius times
            // _radius). An origin radius replaces either choice.
            double axisRadius = isOuter ? _radius : _innerRadius * _radius;
            double? originRadiusValue = _getOriginRadius();
            if (originRadiusValue.HasValue)
            {
                axisRadius = (double)originRadiusValue.Value;
            }
            // baseRadius steps past the axis line, outward for outer axes and inward otherwise. It
            // is clamped at a stored minimum so an inner axis with a thick line cannot get a
            // negative radius.
            double baseRadius = isOuter ? axisRadius + lineWidth : axisRadius - lineWidth;
            if (baseRadius < EmbeddedArrays.GetDouble(0))
            {
                baseRadius = EmbeddedArrays.GetDouble(0);
            }
            foreach (IAxisPart label in tickLabels)
            {
                ISize labelSize = label._measure(renderer, null).Size;
                AxisPosition? labels = _labels();
                // When labels are turned off, each label still gets laid out, but with a
                // zero-sized box, so it keeps a position without taking space.
                if (labels == (AxisPosition)EmbeddedArrays.GetInt(0))
                {
                    labelSize.width = EmbeddedArrays.GetDouble(0);
                    labelSize.height = EmbeddedArrays.GetDouble(0);
                }
                double? tick = label.Tick;
                if (isRadial)
                {
                    // Tick value plus radius offset maps to a distance along the ray. A missing
                    // tick or an unmappable or NaN value hides the label and moves on.
                    double? value = tick.HasValue ? _scaleModel._value((double)tick.Value + _getRadiusOffset()) : null;
                    if (!value.HasValue || NumberUtil.isNaN(value))
                    {
                        label._visible = EmbeddedArrays.GetInt(0) != 0;
                        continue;
                    }
                    double pointX = MathHelper.cos(angle) * (double)value.Value + CenterX;
                    double pointY = MathHelper.sin(angle) * (double)value.Value + CenterY;
                    // The isRadial branch uses the top padding, while the angular branch below
                    // uses the bottom padding. Both fall back to the definition default when there
                    // is no padding option.
                    double labelPadding = padding == null ? definition._getDefaultLabelPadding() : (padding.top != null ? padding.top.value : EmbeddedArrays.GetDouble(0));
                    double textAngle = MathHelper.PI + (NumberUtil.isNaN(labelAngle) ? EmbeddedArrays.GetDouble(0) : HashHelper._degreeToRadian(labelAngle));
                    // Projected extent of the label along the perpendicular to the ray, scaled by
                    // a stored divisor. The label then sits beyond tick, padding and line width
                    // rather than on the tick point.
                    double labelOffset = labelSize.width / EmbeddedArrays.GetDouble(24) * MathHelper.abs(MathHelper.sin(textAngle)) + labelSize.height / EmbeddedArrays.GetDouble(24) * MathHelper.abs(MathHelper.cos(textAngle));
                    // (sin, -cos) is perpendicular to the ray direction (cos, sin). The sign
                    // factor puts outer axis labels on one side of the ray and other axis labels
                    // on the opposite side.
                    double x = pointX + MathHelper.sin(angle) * (tickLength + labelPadding + labelOffset + lineWidth) * (isOuter ? EmbeddedArrays.GetInt(1) : -1);
                    double y = pointY - MathHelper.cos(angle) * (tickLength + labelPadding + labelOffset + lineWidth) * (isOuter ? EmbeddedArrays.GetInt(1) : -1);
                    // Text rotation follows the ray, in degrees, plus the label angle. A NaN label
                    // angle uses a stored default rotation.
                    double rotation = HashHelper._radianToDegree(angle) + (NumberUtil.isNaN(labelAngle) ? EmbeddedArrays.GetDouble(88) : labelAngle);
                    label._setRotatedRectangle(new RotatedRectangle(x, y, labelSize.width, labelSize.height, HashHelper._degreeToRadian(rotation)));
                    IPoint2 location = GeometryFactory.buildPoint(x, y);
                    label._setTextAngle(rotation);
                    label._setTextLocation(location);
                    label._layout(renderer, GeometryFactory.buildRectangle(x - labelSize.width / EmbeddedArrays.GetDouble(24), y - labelSize.height / EmbeddedArrays.GetDouble(24), labelSize.width, labelSize.height), context);
                }
                else
                {
                    // On the angular branch the scale value is an angle. AngleProjection carries
                    // that angle so the per-corner projection can be passed to ArrayExtensions.Map
                    // as a delegate.
                    AngleProjection projection = new AngleProjection();
                    projection.Owner = this;
                    projection.Angle = _scaleModel._value(tick);
                    if (!projection.Angle.HasValue || NumberUtil.isNaN(projection.Angle))
                    {
                        label._visible = EmbeddedArrays.GetInt(0) != 0;
                        continue;
                    }
                    double labelPadding = padding == null ? definition._getDefaultLabelPadding() : (padding.bottom != null ? padding.bottom.value : EmbeddedArrays.GetDouble(0));
                    // The first guess puts the box center on the circle past baseRadius by tick
                    // length and padding. For inner axes the guess moves inward by the same
                    // amount.
                    double x = CenterX + MathHelper.cos(projection.Angle) * (baseRadius + tickLength + labelPadding);
                    double y = CenterY + MathHelper.sin(projection.Angle) * (baseRadius + tickLength + labelPadding);
                    if (!isOuter)
                    {
                        x = CenterX + MathHelper.cos(projection.Angle) * (baseRadius - tickLength - labelPadding);
                        y = CenterY + MathHelper.sin(projection.Angle) * (baseRadius - tickLength - labelPadding);
                    }
                    RotatedRectangle rectangle = new RotatedRectangle(x, y, labelSize.width, labelSize.height, labelAngle * MathHelper.PI / EmbeddedArrays.GetDouble(19));
                    List<IPoint2> corners = new List<IPoint2> { rectangle.leftTop, rectangle.rightTop, rectangle.rightBottom, rectangle.leftBottom };
                    // Each corner of the rotated box is projected through the tick angle, and its
                    // distance to the center is taken. The closest corner is the box's contact
                    // point with the axis side.
                    List<double> distances = ArrayExtensions.Map(ArrayExtensions.Map(corners, new Func<IPoint2, IPoint2>(projection.ComputeRotatedPoint)), new Func<IPoint2, double>(GetDistanceToCenter));
                    double nearest = MathHelper.min(ArrayExtensions.toArray(distances));
                    // GetDistance rounds its result, so two corners can tie exactly. When indexOf
                    // and lastIndexOf differ, the anchor is the combination of both tied corners
                    // instead of a single corner.
                    double firstIndex = ArrayExtensions.indexOf(distances, nearest);
                    double lastIndex = ArrayExtensions.lastIndexOf(distances, nearest);
                    double anchorX = firstIndex == lastIndex ? ArrayExtensions.Get(corners, firstIndex).x : (ArrayExtensions.Get(corners, firstIndex).x + ArrayExtensions.Get(corners, lastIndex).x) / EmbeddedArrays.GetDouble(24);
                    double anchorY = firstIndex == lastIndex ? ArrayExtensions.Get(corners, firstIndex).y : (ArrayExtensions.Get(corners, firstIndex).y + ArrayExtensions.Get(corners, lastIndex).y) / EmbeddedArrays.GetDouble(24);
                    // The box is moved by the center-to-anchor offset. With x=100 and anchorX=94,
                    // an outer axis gets x=106, pushing the near corner out to where the center
                    // was. An inner axis gets x=94, moving the center onto the anchor.
                    if (isOuter)
                    {
                        x += x - anchorX;
                        y += y - anchorY;
                    }
                    else
                    {
                        x -= x - anchorX;
                        y -= y - anchorY;
                    }
                    label._setRotatedRectangle(new RotatedRectangle(x, y, labelSize.width, labelSize.height, labelAngle * MathHelper.PI / EmbeddedArrays.GetDouble(19)));
                    IPoint2 location = GeometryFactory.buildPoint(x, y);
                    // Angular labels keep the raw label angle for their text, unlike isRadial
                    // labels, which add the ray angle.
                    label._setTextAngle(labelAngle);
                    label._setTextLocation(location);
                    label._layout(renderer, GeometryFactory.buildRectangle(x - labelSize.width / EmbeddedArrays.GetDouble(24), y - labelSize.height / EmbeddedArrays.GetDouble(24), labelSize.width, labelSize.height), context);
                }
            }
            renderer.restoreTransform();
        }

        /// <summary>
        /// Major ticks are built before minor ticks. Both append to lists emptied in
        /// OnLayoutRender.
        /// </summary>
        protected void LayoutTickMarks(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            LayoutMajorTicks();
            LayoutMinorTicks();
        }

        /// <summary>
        /// Builds one view per major tick. The radius offset is added only on the isRadial branch.
        /// Ticks whose value fails to map, or whose segment is rejected as off the axis, are
        /// skipped.
        /// </summary>
        protected void LayoutMajorTicks()
        {
            bool isOuter = (int)_position() == EmbeddedArrays.GetInt(1);
            double baseAngle = GetBaseAngle();
            bool isRadial = (int)GetOrientation() == EmbeddedArrays.GetInt(0);
            double tickSize = GetMajorTickSize();
            double tickLength = ComputeTickLength(GetMajorTickMark(), GetMajorTickSize());
            double offset = GetTickLength(GetMajorTickMark());
            double tickRadius = GetTickRadius(offset);
            List<double> majorTicks = _scaleModel._scale._getMajorTicks();
            double offsetValue = _getRadiusOffset();
            double axisRadius = _radius;
            double cx = CenterX;
            double cy = CenterY;
            // CreateTickStyle is called once per pass and the style is shared by every major tick
            // view.
            IStyle2 style = CreateTickStyle(EmbeddedArrays.GetInt(1) != 0);
            foreach (double tick in majorTicks)
            {
                double? value = _scaleModel._value(tick + (isRadial ? offsetValue : EmbeddedArrays.GetDouble(0)));
                if (!value.HasValue || NumberUtil.isNaN(value))
                {
                    continue;
                }
                AngledSegment segment = CreateTickSegment(isRadial, (double)value.Value, cx, cy, axisRadius, baseAngle, tickSize, tickLength, offset, tickRadius, isOuter);
                if (segment == null)
                {
                    continue;
                }
                IRotateLineProvider tickView = CreateTickView(tick, segment, style);
                if (tickView != null)
                {
                    ArrayExtensions.Append(GetMajorTickViews(), new IRotateLineProvider[] { tickView });
                }
            }
        }

        /// <summary>
        /// Same as LayoutMajorTicks, but for minor ticks, with the minor style and sizes.
        /// </summary>
        protected virtual void LayoutMinorTicks()
        {
            bool isOuter = (int)_position() == EmbeddedArrays.GetInt(1);
            double baseAngle = GetBaseAngle();
            bool isRadial = (int)GetOrientation() == EmbeddedArrays.GetInt(0);
            double tickSize = GetMinorTickSize();
            double tickLength = ComputeTickLength(GetMinorTickMark(), GetMinorTickSize());
            double offset = GetTickLength(GetMinorTickMark());
            double tickRadius = GetTickRadius(offset);
            List<double> majorTicks = _scaleModel._scale._getMajorTicks();
            List<double> minorTicks = _scaleModel._scale._getMinorTicks();
            double offsetValue = _getRadiusOffset();
            double axisRadius = _radius;
            double cx = CenterX;
            double cy = CenterY;
            IStyle2 style = CreateTickStyle(EmbeddedArrays.GetInt(0) != 0);
            foreach (double tick in minorTicks)
            {
                // Minor ticks that exactly equal a major tick value are skipped, so no position
                // gets two tick marks.
                if (ArrayExtensions.indexOf(majorTicks, tick) >= EmbeddedArrays.GetInt(0))
                {
                    continue;
                }
                double? value = _scaleModel._value(tick + (isRadial ? offsetValue : EmbeddedArrays.GetDouble(0)));
                if (!value.HasValue || NumberUtil.isNaN(value))
                {
                    continue;
                }
                AngledSegment segment = CreateTickSegment(isRadial, (double)value.Value, cx, cy, axisRadius, baseAngle, tickSize, tickLength, offset, tickRadius, isOuter);
                if (segment == null)
                {
                    continue;
                }
                IRotateLineProvider tickView = CreateTickView(tick, segment, style);
                if (tickView != null)
                {
                    ArrayExtensions.Append(GetMinorTickViews(), new IRotateLineProvider[] { tickView });
                }
            }
        }

        /// <summary>
        /// Returns the tick segment, or null for an isRadial tick outside the axis. A value is
        /// rejected when it is negative beyond a stored tolerance, or when it passes _radius by
        /// more than that tolerance. isRadial ticks sit on the ray, shifted sideways by offset.
        /// Angular ticks sit on the circle at tickRadius.
        /// </summary>
        private AngledSegment CreateTickSegment(bool isRadial, double value, double cx, double cy, double axisRadius, double angle, double tickSize, double tickLength, double offset, double tickRadius, bool isOuter)
        {
            if (isRadial)
            {
                if (value < EmbeddedArrays.GetDouble(0) && MathHelper.abs(value) > EmbeddedArrays.GetDouble(48))
                {
                    return null;
                }
                if (value - axisRadius > EmbeddedArrays.GetDouble(48))
                {
                    return null;
                }
                double x = MathHelper.cos(angle) * value + cx + MathHelper.sin(angle) * offset * (isOuter ? EmbeddedArrays.GetInt(1) : -1);
                double y = MathHelper.sin(angle) * value + cy - MathHelper.cos(angle) * offset * (isOuter ? EmbeddedArrays.GetInt(1) : -1);
                if (isOuter)
                {
                    // tickSize is split into two lengths on either side of the anchor point. Outer
                    // and other axes swap the two parts, so the tick sticks out on opposite sides.
                    return new AngledSegment(x, y, tickSize - tickLength, tickLength, angle);
                }
                return new AngledSegment(x, y, tickLength, tickSize - tickLength, angle);
            }
            double theta = value;
            double pointX = cx + MathHelper.cos(theta) * tickRadius;
            double pointY = cy + MathHelper.sin(theta) * tickRadius;
            if (isOuter)
            {
                // For angular ticks, the segment angle is theta rotated by a fixed fraction of PI,
                // so the mark crosses the circle instead of lying along it.
                return new AngledSegment(pointX, pointY, tickLength, tickSize - tickLength, theta - MathHelper.PI / EmbeddedArrays.GetDouble(24));
            }
            return new AngledSegment(pointX, pointY, tickSize - tickLength, tickLength, theta - MathHelper.PI / EmbeddedArrays.GetDouble(24));
        }

        /// <summary>
        /// Radius at which angular ticks are anchored: the axis radius (outer, inner or origin
        /// override), moved outward by offset for outer axes and inward otherwise.
        /// </summary>
        protected double GetTickRadius(double offset)
        {
            bool isOuter = (int)_position() == EmbeddedArrays.GetInt(1);
            double axisRadius = isOuter ? _radius : _innerRadius * _radius;
            if (_getOriginRadius().HasValue)
            {
                axisRadius = (double)_getOriginRadius().Value;
            }
            return isOuter ? axisRadius + offset : axisRadius - offset;
        }

        /// <summary>
        /// Despite its name, returns how far ticks are shifted off the axis line, derived from the
        /// line width. One tick mark kind gets a reduced share of the width, another gets a stored
        /// default, and all others get the full width.
        /// </summary>
        protected double GetTickLength(TickMark mark)
        {
            double width = _getAxisLineWidth();
            if ((int)mark == EmbeddedArrays.GetInt(14))
            {
                width /= EmbeddedArrays.GetDouble(24);
            }
            else if ((int)mark == EmbeddedArrays.GetInt(2))
            {
                width = EmbeddedArrays.GetDouble(0);
            }
            return width;
        }

        /// <summary>
        /// The origin angle overrides the effective start angle. LayoutTickLabels and the grid line
        /// methods repeat this rule inline.
        /// </summary>
        protected double GetBaseAngle()
        {
            double angle = _startAngle();
            if (_getOriginAngle().HasValue)
            {
                angle = (double)_getOriginAngle().Value;
            }
            return angle;
        }

        /// <summary>
        /// Major grid lines are built before minor ones. Both return early when their grid is
        /// turned off.
        /// </summary>
        protected void LayoutGridLines(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            LayoutMajorGridLines();
            LayoutMinorGridLines();
        }

        /// <summary>
        /// One grid line per major tick. isRadial ticks become arcs around the center at the tick's
        /// distance, using the same out-of-range tolerance as CreateTickSegment. Angular ticks
        /// become spokes from the inner radius to the outer radius.
        /// </summary>
        protected virtual void LayoutMajorGridLines()
        {
            double angle = _startAngle();
            if (_getOriginAngle().HasValue)
            {
                angle = (double)_getOriginAngle().Value;
            }
            bool isRadial = (int)GetOrientation() == EmbeddedArrays.GetInt(0);
            if (!ShowMajorGrid())
            {
                return;
            }
            List<double> majorTicks = _scaleModel._scale._getMajorTicks();
            double offsetValue = _getRadiusOffset();
            double axisRadius = _radius;
            double inner = _innerRadius;
            double cx = CenterX;
            double cy = CenterY;
            double sweepValue = _sweep;
            foreach (double tick in majorTicks)
            {
                double? value = _scaleModel._value(tick + (isRadial ? offsetValue : EmbeddedArrays.GetDouble(0)));
                if (!value.HasValue || NumberUtil.isNaN(value))
                {
                    continue;
                }
                if (isRadial)
                {
                    double distance = (double)value.Value;
                    if ((distance < EmbeddedArrays.GetDouble(0) && MathHelper.abs(distance) > EmbeddedArrays.GetDouble(48)) || distance - axisRadius > EmbeddedArrays.GetDouble(48))
                    {
                        continue;
                    }
                    double x = MathHelper.cos(angle) * distance + cx;
                    double y = MathHelper.sin(angle) * distance + cy;
                    // The arc radius comes from the tick point's offset from the center, computed
                    // with MathHelper.pow and sqrt.
                    double arcRadius = MathHelper.sqrt(MathHelper.pow(x - cx, (double)EmbeddedArrays.GetInt(2)) + MathHelper.pow(y - cy, (double)EmbeddedArrays.GetInt(2)));
                    // A NaN sweep falls back to a stored multiple of PI, so the arc still gets a
                    // finite span.
                    double arcSweep = NumberUtil.isNaN(sweepValue) ? EmbeddedArrays.GetDouble(24) * MathHelper.PI : sweepValue;
                    IGridLineView gridLine = new ArcGridline(this, tick, EmbeddedArrays.GetInt(1) != 0, GeometryFactory.buildPoint(cx, cy), arcRadius, angle, arcSweep);
                    ArrayExtensions.Append(_majorGridLineViews(), new IGridLineView[] { gridLine });
                }
                else
                {
                    double theta = (double)value.Value;
                    // The spoke direction is theta rotated by a fixed fraction of PI. The start
                    // point scales the same direction by inner*radius and the end point by radius.
                    double endX = cx - MathHelper.sin(theta - MathHelper.PI / EmbeddedArrays.GetDouble(24)) * axisRadius;
                    double endY = cy + MathHelper.cos(theta - MathHelper.PI / EmbeddedArrays.GetDouble(24)) * axisRadius;
                    double startX = cx - MathHelper.sin(theta - MathHelper.PI / EmbeddedArrays.GetDouble(24)) * inner * axisRadius;
                    double startY = cy + MathHelper.cos(theta - MathHelper.PI / EmbeddedArrays.GetDouble(24)) * inner * axisRadius;
                    IGridLineView gridLine = new AxisGridline2(this, tick, EmbeddedArrays.GetInt(1) != 0, GeometryFactory.buildPoint(startX, startY), GeometryFactory.buildPoint(endX, endY));
                    ArrayExtensions.Append(_majorGridLineViews(), new IGridLineView[] { gridLine });
                }
            }
        }

        /// <summary>
        /// Minor counterpart of LayoutMajorGridLines. It builds minor-flagged arcs or spokes and
        /// skips ticks that coincide exactly with a major tick.
        /// </summary>
        protected virtual void LayoutMinorGridLines()
        {
            double angle = _startAngle();
            if (_getOriginAngle().HasValue)
            {
                angle = (double)_getOriginAngle().Value;
            }
            bool isRadial = (int)GetOrientation() == EmbeddedArrays.GetInt(0);
            if (!ShowMinorGrid())
            {
                return;
            }
            List<double> majorTicks = _scaleModel._scale._getMajorTicks();
            List<double> minorTicks = _scaleModel._scale._getMinorTicks();
            double offsetValue = _getRadiusOffset();
            double axisRadius = _radius;
            double inner = _innerRadius;
            double cx = CenterX;
            double cy = CenterY;
            double sweepValue = _sweep;
            foreach (double tick in minorTicks)
            {
                if (ArrayExtensions.indexOf(majorTicks, tick) >= EmbeddedArrays.GetInt(0))
                {
                    continue;
                }
                double? value = _scaleModel._value(tick + (isRadial ? offsetValue : EmbeddedArrays.GetDouble(0)));
                if (!value.HasValue || NumberUtil.isNaN(value))
                {
                    continue;
                }
                if (isRadial)
                {
                    double distance = (double)value.Value;
                    if ((distance < EmbeddedArrays.GetDouble(0) && MathHelper.abs(distance) > EmbeddedArrays.GetDouble(48)) || distance - axisRadius > EmbeddedArrays.GetDouble(48))
                    {
                        continue;
                    }
                    double x = MathHelper.cos(angle) * distance + cx;
                    double y = MathHelper.sin(angle) * distance + cy;
                    double arcRadius = MathHelper.sqrt(MathHelper.pow(x - cx, (double)EmbeddedArrays.GetInt(2)) + MathHelper.pow(y - cy, (double)EmbeddedArrays.GetInt(2)));
                    double arcSweep = NumberUtil.isNaN(sweepValue) ? EmbeddedArrays.GetDouble(24) * MathHelper.PI : sweepValue;
                    IGridLineView gridLine = new ArcGridline(this, tick, EmbeddedArrays.GetInt(0) != 0, GeometryFactory.buildPoint(cx, cy), arcRadius, angle, arcSweep);
                    ArrayExtensions.Append(_minorGridLineViews(), new IGridLineView[] { gridLine });
                }
                else
                {
                    double theta = (double)value.Value;
                    double endX = cx - MathHelper.sin(theta - MathHelper.PI / EmbeddedArrays.GetDouble(24)) * axisRadius;
                    double endY = cy + MathHelper.cos(theta - MathHelper.PI / EmbeddedArrays.GetDouble(24)) * axisRadius;
                    double startX = cx - MathHelper.sin(theta - MathHelper.PI / EmbeddedArrays.GetDouble(24)) * inner * axisRadius;
                    double startY = cy + MathHelper.cos(theta - MathHelper.PI / EmbeddedArrays.GetDouble(24)) * inner * axisRadius;
                    IGridLineView gridLine = new AxisGridline2(this, tick, EmbeddedArrays.GetInt(0) != 0, GeometryFactory.buildPoint(startX, startY), GeometryFactory.buildPoint(endX, endY));
                    ArrayExtensions.Append(_minorGridLineViews(), new IGridLineView[] { gridLine });
                }
            }
        }

        /// <summary>
        /// The title is laid out against the rectangle stored by SetRectangle at the start of
        /// OnLayoutRender, not against the bounds argument.
        /// </summary>
        protected void LayoutTitle(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            ITitleView title = _titleView();
            if (title != null)
            {
                title._layout(renderer, _rectangle(), context);
            }
        }

        /// <summary>
        /// Collects the rotated rectangles of visible labels, plus the title's rectangle when
        /// orientation is 0. An axis whose _position() is 0 contributes nothing. The 'as' cast
        /// yields null for a label rectangle of another type.
        /// </summary>
        public override List<RotatedRectangle> _getLayoutShapes(bool includeHidden)
        {
            List<RotatedRectangle> list = new List<RotatedRectangle>();
            if ((int)_position() != 0)
            {
                foreach (IAxisLabelView label in _labelViews())
                {
                    if (!label._isVisible())
                    {
                        continue;
                    }
                    ArrayExtensions.Append(list, new RotatedRectangle[] { label._getRotatedRectangle() as RotatedRectangle });
                }
                ITitleView title = _titleView();
                if ((int)GetOrientation() == 0 && title != null)
                {
                    ArrayExtensions.Append(list, new RotatedRectangle[] { title._rotatedRectangle() });
                }
            }
            return list;
        }

        /// <summary>
        /// Measures every tick label as a single line under the label styles and keeps the largest
        /// width and the largest height independently. For labels of 30x12 and 50x10 the result is
        /// 50x12, a box no single label has. Ticks whose label builder returns null are skipped.
        /// </summary>
        protected ISize MeasureLabels(IChartRenderer renderer)
        {
            renderer.beginTransform();
            ChartStyleConverter._applyTextStyleOption(renderer, GetTextStyle());
            ChartStyleConverter._applyTextStyleOption(renderer, GetLabelStyle());
            ISize size = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0));
            foreach (double tick in _scaleModel._scale.ticks())
            {
                ChartValue value = _itemValue(tick);
                string labelText = AxisLabelBuilder.defaultAxisLabelBuilder().buildLabel(this, stringFormatter, value, axisDataModel._getLabelKeys(tick));
                if (labelText == null)
                {
                    continue;
                }
                ISize textSize = renderer.measureSingleLineString(labelText);
                if (size.width < textSize.width)
                {
                    size.width = textSize.width;
                }
                if (size.height < textSize.height)
                {
                    size.height = textSize.height;
                }
            }
            renderer.restoreTransform();
            return size;
        }

        /// <summary>
        /// Maps a point using the given slope and the center, then rounds both coordinates with
        /// _toFixed. When the slope equals the stored default, the point is returned unchanged,
        /// which also keeps the divisions by slope from running with that value.
        /// </summary>
        private IPoint2 ProjectOntoLine(IPoint2 point, double slope, double cx, double cy)
        {
            IPoint2 result = GeometryFactory.buildPoint(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0));
            if (slope != EmbeddedArrays.GetDouble(0))
            {
                result.x = (slope * cx + point.x / slope + point.y - cy) / (EmbeddedArrays.GetDouble(1) / slope + slope);
                result.y = EmbeddedArrays.GetDouble(25) / slope * (result.x - point.x) + point.y;
            }
            else
            {
                result.x = point.x;
                result.y = point.y;
            }
            result.x = HashHelper._toFixed(result.x, EmbeddedArrays.GetDouble(32), EmbeddedArrays.GetInt(0) != 0);
            result.y = HashHelper._toFixed(result.y, EmbeddedArrays.GetDouble(32), EmbeddedArrays.GetInt(0) != 0);
            return result;
        }

        /// <summary>
        /// Euclidean distance, rounded through _toFixed. The rounding lets corner distances in
        /// LayoutTickLabels compare equal, so the tie check with indexOf and lastIndexOf works.
        /// </summary>
        private double GetDistance(IPoint2 point, double x, double y)
        {
            return HashHelper._toFixed(MathHelper.sqrt((point.x - x) * (point.x - x) + (point.y - y) * (point.y - y)), EmbeddedArrays.GetDouble(24), EmbeddedArrays.GetInt(0) != 0);
        }

        /// <summary>
        /// Draw order sets the stacking: grid lines at the back, then the axis line, ticks and
        /// labels, with the title on top.
        /// </summary>
        protected override void __n5af998ccac1c3cee4f1c4d7b(IChartRenderer renderer, IRenderContext context)
        {
            DrawGridLines(renderer, context);
            DrawAxisForeground(renderer, context);
            DrawTicks(renderer, context);
            DrawLabels(renderer, context);
            DrawTitle(renderer, context);
        }

        protected override void DrawAxisForeground(IChartRenderer renderer, IRenderContext context)
        {
            // The axis line is skipped during label-only render passes and for an axis whose
            // _position() is 0.
            if (!context._renderLabel && ShowAxisLine() && (int)_position() != 0)
            {
                axisLine._render(renderer, context);
            }
        }

        /// <summary>
        /// Estimates how many labels fit along a length. It uses the label's height when vertical
        /// and its width otherwise, or the rotated projected extent when a nonzero label angle is
        /// set. It divides the length by that size plus a stored gap and floors the result.
        /// </summary>
        public double _getAnnoNumber(bool vertical, double length, ISize labelSize)
        {
            double size = vertical ? labelSize.height : labelSize.width;
            double available = length;
            double? angle = _getCorrectAngle();
            if (angle.HasValue && angle.Value != EmbeddedArrays.GetDouble(0))
            {
                double radians = (double)angle.Value * MathHelper.PI / EmbeddedArrays.GetDouble(19);
                double width = labelSize.width;
                double height = labelSize.height;
                size = vertical
                    ? width * MathHelper.abs(MathHelper.sin(radians)) + height * MathHelper.abs(MathHelper.cos(radians))
                    : width * MathHelper.abs(MathHelper.cos(radians)) + height * MathHelper.abs(MathHelper.sin(radians));
            }
            // Written as !(x > limit) so that NaN sizes or lengths also take the fallback, because
            // any comparison with NaN is false.
            if (!(size > EmbeddedArrays.GetDouble(0)) || !(available > EmbeddedArrays.GetDouble(0)))
            {
                return EmbeddedArrays.GetDouble(29);
            }
            double count = MathHelper.floor(available / (size + EmbeddedArrays.GetDouble(49)));
            // A result at or below the stored minimum is raised to a stored count, so a too-short
            // length still yields that count instead of zero.
            if (count <= EmbeddedArrays.GetDouble(0))
            {
                count = EmbeddedArrays.GetDouble(1);
            }
            return count;
        }

        /// <summary>
        /// Delegate-friendly wrapper, passed to ArrayExtensions.Map, that measures a point's
        /// rounded distance from the current center.
        /// </summary>
        private double GetDistanceToCenter(IPoint2 point)
        {
            return GetDistance(point, CenterX, CenterY);
        }

        /// <summary>
        /// Small holder that lets ArrayExtensions.Map receive an instance method bound to one tick
        /// angle and to its owning view.
        /// </summary>
        private sealed class AngleProjection
        {
            public double? Angle;
            public AxisViewBase Owner;

            internal IPoint2 ComputeRotatedPoint(IPoint2 point)
            {
                // The angle is reduced modulo a full turn before its tangent is taken. The tangent
                // is rounded and used as the slope for ProjectOntoLine about the owner's center.
                double? angle = Angle.HasValue ? Angle.GetValueOrDefault() % HashHelper.TwoPi : (double?)null;
                return Owner.ProjectOntoLine(point, HashHelper._toFixed(MathHelper.tan(angle), EmbeddedArrays.GetDouble(24), EmbeddedArrays.GetInt(0) != 0), Owner.CenterX, Owner.CenterY);
            }
        }
    }
}
