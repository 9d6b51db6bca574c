/*
 * Lays out and draws chart axes. RadialAxis draws a value axis as one ray from a center point. Its
 * scale maps values to distances from 0 to the radius, and GetStartAngle sets the ray's direction
 * from the plot's start angle plus the axis's own degree. During layout it places and rotates each
 * tick label and builds the axis line and major tick segments in fields that DrawContent paints
 * later, so layout must run before drawing. ChartAxisBase2 holds the option, scale and tick-label
 * list, creates one label per scale tick during layout and layers styles when rendering.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RadialAxis : ParallelPlotSeries, IAxisElement, AxisView, IView, IInterfaceQueryable
    {
        /// <summary>
        /// _center, _radius and _degree are read by _toLocation, _initScale, GetStartAngle and
        /// layout, so they need values before those run.
        /// </summary>
        public IPoint2 _center { get; set; }
        public double _radius { get; set; }
        public double _degree { get; set; }
        /// <summary>
        /// Rebuilt on every layout and painted by DrawContent.
        /// </summary>
        private List<ILineShape> majorTickLinePts = new List<ILineShape>();
        /// <summary>
        /// Built only when the axisLine option is not false; while null, no axis line is drawn.
        /// </summary>
        private ILineShape axisline;

        public RadialAxis(ParallelPlotView plotView, IAxis2 option, CategoryValue scale, IDimension format) : base(plotView, option, scale, format)
        {
        }

        /// <summary>
        /// The scale turns the value into a distance from the center, which is then stepped along
        /// the start-angle direction. It returns null when the scale gives no number or NaN. For
        /// example, start angle 90 gives direction (0,1), so distance 50 lands at (center.x,
        /// center.y + 50).
        /// </summary>
        public override IPoint2 _toLocation(ChartValue value)
        {
            var val = _scale().value((double)value);
            if (val == null || double.IsNaN(val.Value)) return null;

            var degree = GetStartAngle() * Math.PI / 180;
            var size = GeometryFactory.buildSize(Math.Cos(degree), Math.Sin(degree));
            return GeometryFactory.buildPoint(_center.x + val.Value * size.width, _center.y + val.Value * size.height);
        }

        protected override void LayoutContent(IChartRenderer context, IRectangle viewRect, IRenderContext format)
        {
            // The base layout runs first; the labels read from GetTickLabels below are then placed
            // along the ray.
            base.LayoutContent(context, viewRect, format);

            // Unit vector of the ray, with width holding the cosine and height the sine of the
            // start angle; every point below is built from it.
            var degree = GetStartAngle() * Math.PI / 180;
            var size = GeometryFactory.buildSize(Math.Cos(degree), Math.Sin(degree));

            IAxis2 option = _option();
            IScale2 scale = _scale();
            context.beginTransform();
            StyleBuilder._applyStyle(context, GetTickStyle());
            ChartStyleConverter._applyLineStyleFromStyleOption(context, option.majorTickStyle);
            // These scale the direction by the tick length; (sinSize, -cosSize) is perpendicular
            // to the ray with the tick's length and is used for tick ends and label offsets.
            var tickSize = this.GetMajorTickSize();
            var sinSize = tickSize * size.height;
            var cosSize = tickSize * size.width;
            foreach (var item in GetTickLabels())
            {
                var lbl = item as ILocatedLabel;
                var tickVal = scale.value(lbl.GetTick());
                // Ticks the scale cannot map get no position and keep whatever location they had.
                if (tickVal == null || double.IsNaN(tickVal.Value))
                    continue;
                // The measured text size sets how far the label is pushed off its tick.
                var titleRect = context.measureSingleLineString(lbl._title());
                IPoint2 textPoint;
                IPoint2 polarCenter;
                double labelDgree;
                {
                    // The helper returns an untyped list: index 0 is the text location, 1 the
                    // rotation center, 2 the rotation in degrees.
                    var points = _calculatePointsAndAngle(option, size, sinSize, cosSize, tickVal.Value, titleRect);
                    textPoint = (IPoint2) points[0];
                    polarCenter = (IPoint2) points[1];
                    labelDgree = (double) points[2];
                }
                lbl._setLocation(textPoint);
                lbl._setDegree(labelDgree);
                lbl._setCenter(polarCenter);
                lbl._layout(context, format);
            }

            // Restores the context so the tick style applied above does not leak into later
            // drawing.
            context.restoreTransform();
            // The axis line is drawn unless axisLine is explicitly false, and it spans from the
            // center to the full radius.
            if (HashHelper._toNonNullBoolean(_option().axisLine, true))
            {
                axisline = new LineShape(_center.x, _center.y, _center.x + this._radius * size.width, _center.y + this._radius * size.height, _lineStylefroTarget(),
                    null, null);
            }

            // Empties the list so repeated layouts do not pile up old tick segments.
            ArrayExtensions.setLength(majorTickLinePts, 0);

            foreach (var value in scale.ticks())
            {
                var tickVal = scale.value(value);
                if (tickVal == null || double.IsNaN(tickVal.Value))
                    continue;
                var points = _calculateMajorTickMarkPointAndAngle(option, size, sinSize, cosSize, tickVal.Value);
                var point0 = points[0];
                var point1 = points[1];
                ArrayExtensions.Append(majorTickLinePts, new ILineShape[] { new LineShape(point0.x, point0.y, point1.x, point1.y, _majorTickLineStyle(),
                    null, null) });
            }
        }

        /// <summary>
        /// Starts from an empty style, applies the default line style, then overlays the option's
        /// lineStyle.
        /// </summary>
        private IStyle2 _lineStylefroTarget()
        {
            var style = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
            StyleBuilder._applyStyle(style, this.GetAxisLineStyle());
            ChartStyleConverter._applyLineStyleFromStyleOption(style, this._option().lineStyle);
            return style;
        }

        /// <summary>
        /// Same layering as the axis line, but with the option's majorTickStyle on top.
        /// </summary>
        private IStyle2 _majorTickLineStyle()
        {
            var style = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
            StyleBuilder._applyStyle(style, this.GetTickStyle());
            ChartStyleConverter._applyLineStyleFromStyleOption(style, this._option().majorTickStyle);
            return style;
        }

        /// <summary>
        /// Radial axes need labels that can be rotated and re-centered, so they use
        /// RotatedAxisLabel instead of the plain base label.
        /// </summary>
        protected override IRotatableLabel _createAxisLabel(string title, double tick)
        {
            return new RotatedAxisLabel(this, title, tick);
        }

        /// <summary>
        /// The sum is shifted by -180 and wrapped into a 0–360 range. For example, startAngle 0 and
        /// _degree 90 give -90, and -90 % 360 + 360 = 270; startAngle 90 and _degree 270 give 180.
        /// </summary>
        protected double GetStartAngle()
        {
            var angle = this._plotView()._getPlotDefinition()._plotConfigOption.startAngle + this._degree - 180;
            if (angle < 0)
                angle = angle % 360 + 360;
            else
                angle = angle % 360;

            return angle;
        }

        public override void _initScale()
        {
            base._initScale();
            var scale = this._scale();
            // Values map onto distances from the center, from 0 up to the radius.
            var range = new List<double> { 0, this._radius };
            scale._setRange(range);
        }

        protected override void DrawContent(IChartRenderer context, IRenderContext template)
        {
            // Paint order is axis line, then tick segments, then labels, so labels end up on top.
            if (axisline != null) axisline.Draw(context);

            foreach (var item in majorTickLinePts)
            {
                item.Draw(context);
            }

            foreach (var item in this.GetTickLabels())
            {
                item._render(context, template);
            }
        }

        /// <summary>
        /// Returns the two ends of a major tick at the given distance along the ray. With tick size
        /// 8 and start angle 0, sinSize is 0 and cosSize is 8, so an Inside tick runs from (x, y-8)
        /// to (x, y), an Outside tick from (x, y) to (x, y+8), and a Cross tick from (x, y-4) to
        /// (x, y+4).
        /// </summary>
        private List<IPoint2> _calculateMajorTickMarkPointAndAngle(IAxis2 option, ISize size, double sinSize, double cosSize, double value)
        {
            var point = GeometryFactory.buildPoint(_center.x + value * size.width, _center.y + value * size.height);
            // When majorTicks is unset, ticks are drawn as Inside.
            var majorTicks = option.majorTicks ?? GrapeCity.DataVisualization.Options.TickMark.Inside;
            if (majorTicks == GrapeCity.DataVisualization.Options.TickMark.Cross)
            {
                return new List<IPoint2>() { GeometryFactory.buildPoint(point.x + sinSize / 2, point.y - cosSize / 2), GeometryFactory.buildPoint(point.x - sinSize / 2, point.y + cosSize / 2) };
            }
            if (majorTicks == GrapeCity.DataVisualization.Options.TickMark.Inside)
            {
                return new List<IPoint2>() { GeometryFactory.buildPoint(point.x + sinSize, point.y - cosSize), point };
            }
            if (majorTicks == GrapeCity.DataVisualization.Options.TickMark.Outside)
            {
                return new List<IPoint2>() { point, GeometryFactory.buildPoint(point.x - sinSize, point.y + cosSize) };
            }
            // Any other tick-mark value yields a zero-length segment at the point.
            return new List<IPoint2>() { point, point };
        }

        private List<object> _calculatePointsAndAngle(IAxis2 option, ISize size, double sinSize, double cosSize, double value, ISize titleRect)
        {
            var points = this._calculateMajorTickMarkPointAndAngle(option, size, sinSize, cosSize, value);
            // The first tick end is the label anchor, so labels sit at the outer end of Inside
            // ticks, the offset half of Cross ticks, and on the axis for Outside ticks.
            var angle = points[0];
            List<double?> labelAngle = option.labelAngle;
            // Only the first labelAngle entry counts, rounded; a missing or empty list means 0.
            var labelRelativeAngle = labelAngle != null
                ? labelAngle.Count > 0 ? MathHelper.round(labelAngle[0]) : 0
                : 0;

            var degree = this.GetStartAngle();
            var sin = 0.0;
            var cos = 0.0;
            IPoint2 textPoint;

            // With no relative angle, the start angle is folded into 0–90 for the label's
            // rotation. The anchor is pushed perpendicular to the ray by half the text width in
            // the 90–180 and 270–360 ranges, and by half the height otherwise. For example, a
            // start angle of 200 becomes 20, with a half-height shift.
            if (labelRelativeAngle == 0)
            {
                if (degree >= 270)
                {
                    degree -= 270;
                    textPoint = GeometryFactory.buildPoint(angle.x + titleRect.width / 2 * size.height, angle.y - titleRect.width / 2 * size.width);
                }
                else if (degree >= 180)
                {
                    degree -= 180;
                    textPoint = GeometryFactory.buildPoint(angle.x + titleRect.height / 2 * size.height, angle.y - titleRect.height / 2 * size.width);
                }
                else if (degree >= 90)
                {
                    degree -= 90;
                    textPoint = GeometryFactory.buildPoint(angle.x + titleRect.width / 2 * size.height, angle.y - titleRect.width / 2 * size.width);
                }
                else
                {
                    textPoint = GeometryFactory.buildPoint(angle.x + titleRect.height / 2 * size.height, angle.y - titleRect.height / 2 * size.width);
                }

                // The text location is offset from the center by half the width left and half the
                // height down.
                return new List<object> { GeometryFactory.buildPoint(textPoint.x - titleRect.width / 2, textPoint.y + titleRect.height / 2), textPoint, degree };
            }

            // A positive relative angle is added to the ray angle; a negative one is taken from
            // the opposite direction (+180).
            if (labelRelativeAngle > 0)
                degree += labelRelativeAngle;
            else
                degree = degree + 180 + labelRelativeAngle;

            {
                // The anchor is shifted by half the text height, scaled by the cosine of the
                // relative angle, along the direction 90 degrees behind the label's angle.
                var radians = labelRelativeAngle * Math.PI / 180;
                sin = titleRect.height * Math.Cos(radians) / 2
                            * Math.Sin(degree * Math.PI / 180 - Math.PI / 2);
                cos = titleRect.height * Math.Cos(radians) / 2
                            * Math.Cos(degree * Math.PI / 180 - Math.PI / 2);
            }

            textPoint = GeometryFactory.buildPoint(angle.x + cos, angle.y + sin);
            // Wraps into 0–360 the same way GetStartAngle does.
            if (degree < 0)
                degree = degree % 360 + 360;
            else
                degree = degree % 360;

            // Angles in (90, 270] are reduced by 180, so the returned rotation falls within about
            // ±90. For example, 200 becomes 20 and 120 becomes -60.
            if (degree > 270)
            {
                return new List<object> { GeometryFactory.buildPoint(textPoint.x, textPoint.y + titleRect.height / 2), textPoint, degree };
            }

            if (degree > 180)
            {
                return new List<object> { GeometryFactory.buildPoint(textPoint.x, textPoint.y + titleRect.height / 2), textPoint , degree - 180 };
            }
            if (degree > 90)
            {
                return new List<object> { GeometryFactory.buildPoint(textPoint.x, textPoint.y + titleRect.height / 2), textPoint, degree - 180 };
            }

            return new List<object> { GeometryFactory.buildPoint(textPoint.x, textPoint.y + titleRect.height / 2), textPoint, degree };
        }
    }

    /// <summary>
    /// Shared base for axes. It keeps the option and scale fixed from construction, rebuilds the
    /// tick-label list on each layout, and leaves drawing of the content to DrawContent overrides.
    /// </summary>
    internal abstract class ChartAxisBase2 : ChartElementBase2<IPlotView>
    {
        private readonly IAxis2 option;
        private IRectangle rectangle = RectangleValue.ReadOnlyRect;
        private List<IRotatableLabel> tickLabels = new List<IRotatableLabel>();
        private readonly IScale2 scale;

        public ChartAxisBase2(IPlotView plotView, IAxis2 option, IScale2 scale) : base(plotView)
        {
            this.option = option;
            this.scale = scale;
        }

        public IPlotView _plotView()
        {
            return _owner;
        }

        public IRectangle _rectangle()
        {
            return rectangle;
        }

        protected void SetRectangle(IRectangle rectangle)
        {
            this.rectangle = rectangle;
        }

        public IScale2 _scale()
        {
            return scale;
        }

        public IAxis2 _option()
        {
            return option;
        }

        /// <summary>
        /// With no format option it returns null, which is passed as the format string during
        /// layout.
        /// </summary>
        public virtual string _format()
        {
            if (_option().format == null)
                return null;
            return _option().format.value;
        }

        protected List<IRotatableLabel> GetTickLabels()
        {
            return tickLabels;
        }

        protected virtual string _title()
        {
            return null;
        }

        protected IStyle2 GetAxisLineStyle()
        {
            return ChartDefaults._defaultLineStyle();
        }

        protected IStyle2 GetTickStyle()
        {
            return ChartDefaults._defaultLineStyle();
        }

        protected IStyle2 GetLabelStyle()
        {
            return ChartDefaults._defaultLineStyle();
        }

        protected double GetMajorTickSize()
        {
            var option1 = this._option();
            // Defaults to 8 when the option gives no major tick size.
            return option1.majorTickSize != null ? option1.majorTickSize.Value : 8;
        }

        protected double GetMinorTickSize()
        {
            var option1 = this._option();
            // Defaults to 2 when the option gives no minor tick size.
            return option1.minorTickSize != null ? option1.minorTickSize.Value : 2;
        }

        public void _layout(IChartRenderer context, IRectangle rectangle, IRenderContext format)
        {
            LayoutContent(context, rectangle, format);
        }

        /// <summary>
        /// Builds a formatter from the axis and plot plugins, then creates one label per scale
        /// tick, using the formatted tick value as its title.
        /// </summary>
        protected virtual void LayoutContent(IChartRenderer context, IRectangle viewRect, IRenderContext format)
        {
            var fmt = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(_option().plugins, _plotView()._getPlotDefinition()._pluginCollection);
            var fmtString = _format();
            context.beginTransform();
            StyleBuilder._applyStyle(context, GetTickStyle());
            var option1 = this._option();
            ChartStyleConverter._applyLineStyleFromStyleOption(context, option1.majorTickStyle);
            var scale = _scale();
            // A fresh list replaces the old one, so labels from an earlier layout are dropped
            // rather than reused.
            tickLabels = new List<IRotatableLabel>();
            foreach (var value in scale.ticks())
            {
                var title = fmt.format(fmtString, DataValueConverter._fromNumberOrNull(value), null);
                var item = _createAxisLabel(title, value);
                // An override of _createAxisLabel can return null to skip a tick.
                if (item != null)
                {
                    ArrayExtensions.Append(GetTickLabels(), new IRotatableLabel[] { item });
                }
            }

            context.restoreTransform();
        }

        protected override void _doRender(IChartRenderer context, IRenderContext template)
        {
            string title = null;
            var data = new RenderClosure();
            data.owner = this;
            data.context = template;
            context.beginTransform();
            // Clears the style and then layers the config, plot-area and axis styles in that
            // order.
            StyleBuilder._clearStyle(context);
            ApplyStyle(context);
            title = _title();
            // A non-empty title wraps the content in a named group drawn through the closure;
            // otherwise the content is drawn directly. The base _title returns null, so only
            // overrides produce a group.
            if (title != null && title.Length > 0)
            {
                context.drawGroup(_title(), null, null, new ChartViewAction(data.Draw));
            }
            else
            {
                DrawContent(context, data.context);
            }

            context.restoreTransform();
        }

        protected virtual void DrawContent(IChartRenderer context, IRenderContext template)
        {
        }

        protected virtual IRotatableLabel _createAxisLabel(string title, double tick)
        {
            return new ChartTickLabel(this, title, tick);
        }

        protected void ApplyStyle(IStyle2 target)
        {
            var config = this._plotView()._getPlotDefinition();
            ChartStyleConverter._applyStyleOption(target, config._getDvConfigOption().style);
            ChartStyleConverter._applyStyleOption(target, config._getPlotAreaOption().style);
            ChartStyleConverter._applyStyleOption(target, this._option().style);
        }

        public IHitTestResult _hitTest(IPoint2 point, int zIndex, IPredicate<IHitTestResult> result)
        {
            return null;
        }

        /// <summary>
        /// Captures the axis and render context so the ChartViewAction delegate can call
        /// DrawContent later with both.
        /// </summary>
        private sealed class RenderClosure
        {
            public ChartAxisBase2 owner;
            public IRenderContext context;

            internal void Draw(IChartRenderer renderer)
            {
                owner.DrawContent(renderer, context);
            }
        }
    }

    /// <summary>
    /// Label holding a tick's formatted text and tick value; its bounds start as the read-only
    /// rectangle until SetBounds is called.
    /// </summary>
    internal class ChartTickLabel : ChartElementBase2<ChartAxisBase2>, IRotatableLabel, IView, IInterfaceQueryable, ITextLabelView
    {
        private IRectangle rectangle = RectangleValue.ReadOnlyRect;
        private readonly string title;
        private readonly double tick;

        public ChartTickLabel(ChartAxisBase2 axis, string title, double tick) : base(axis)
        {
            this.title = title;
            this.tick = tick;
        }

        public IRectangle _rectangle()
        {
            return rectangle;
        }

        protected void SetBounds(IRectangle rectangle)
        {
            this.rectangle = rectangle;
        }

        public string _title()
        {
            return title;
        }

        public double GetTick()
        {
            return tick;
        }

        protected ChartAxisBase2 GetOwner()
        {
            return _owner;
        }

        /// <summary>
        /// Returns the same text as _title.
        /// </summary>
        public string _getText()
        {
            return title;
        }

        /// <summary>
        /// Tick labels never report a hit.
        /// </summary>
        public IHitTestResult _hitTest(IPoint2 point, int zIndex, IPredicate<IHitTestResult> result)
        {
            return null;
        }
    }
}
