using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represent a label in the chart.
    /// </summary>
    internal class ChartLabel : ChartElementBase2<IPointView2>, IPieSliceView, ILabelView, IView, IInterfaceQueryable, IRotatableLabelView, ITextLabelView, IHitTestable, IChartElement3, IChartElement2, ITextElement
    {
        /// <summary>
        /// Represent an alignment configuration option vertical align is top and horizontal align is left.
        /// </summary>
        public const double _LeftTop = 1;

        /// <summary>
        /// Represent an alignment configuration option vertical align is top and horizontal align is right.
        /// </summary>
        public const double _RightTop = 2;

        /// <summary>
        /// Represent an alignment configuration option vertical align is bottom and horizontal align is left.
        /// </summary>
        public const double _LeftBottom = 3;

        /// <summary>
        /// Represent an alignment configuration option vertical align is bottom and horizontal align is right.
        /// </summary>
        public const double _RightBottom = 4;

        /// <summary>
        /// The size of the line to connect to the shape.
        /// </summary>
        public const double _LINESZIE = 20;

        private readonly List<string> _lines;

        private readonly IPlotView _plotView;

        private readonly IPoint2 _anchorPoint;

        private readonly DataLabelModel _labelModel;

        private IRectangle _bounds;

        private double _position;

        private IRectangle _lineBounds;

        private double? _angle;

        private double? _offset;

        private IPoint2 _origin;

        private IColor _defaultStroke;

        /// <summary>
        /// Initializes a new instance of the <see cref="ChartLabel"/> class.
        /// </summary>
        /// <param name="labelModel">Chart label object.</param>
        /// <param name="pointView">The point view that owns the label.</param>
        /// <param name="angle">The rotation angle of the label.</param>
        /// <param name="offset">The distance from the center of the chart.</param>
        /// <param name="anchorX">The x-coordinates of the label anchor point.</param>
        /// <param name="anchorY">The y-coordinates of the label anchor point.</param>
        /// <param name="content">The text property of the label.</param>
        /// <param name="plotView">The plot view the label belongs to.</param>
        /// <param name="stroke">The defaultStroke property of the label.</param>
        public ChartLabel(DataLabelModel labelModel, IPointView2 pointView, double angle, double offset, double anchorX, double anchorY, ITextContent content, IPlotView plotView, IColor stroke = null)
            : base(pointView)
        {
            _bounds = RectangleValue.ReadOnlyRect;
            _defaultStroke = ChartColor._defaultStyleColor();
            _labelModel = labelModel;
            _plotView = plotView;
            _lines = StringUtil.split(content.Text, "\n");
            _anchorPoint = GeometryFactory.buildPoint(anchorX, anchorY);
            _setAngle(angle % HashHelper.TwoPi);
            _setOffset(offset);
            defaultStroke = stroke;
        }

        /// <summary>
        /// X-coordinate of the center of the chart.
        /// </summary>
        /// <returns>X-coordinate of the center of the chart.</returns>
        protected double GetCenterX()
        {
            return (_owner as IPointView)._getCartesianSeriesView()._getCartesianGroupView()._cx();
        }

        /// <summary>
        /// Get the chart center coordinates of the y-coordinate.
        /// </summary>
        /// <returns>Y-coordinate of the center of the chart.</returns>
        protected double GetCenterY()
        {
            return (_owner as IPointView)._getCartesianSeriesView()._getCartesianGroupView()._cy();
        }

        /// <summary>
        /// Get the label rectangle.
        /// </summary>
        /// <returns>Label rectangle.</returns>
        public IRectangle _rectangle()
        {
            return _bounds;
        }

        /// <summary>
        /// Sets the label rectangle.
        /// </summary>
        /// <param name="bounds">The new valid rectangle of the label.</param>
        protected void SetBounds(IRectangle bounds)
        {
            _bounds = bounds;
        }

        public string text { get { return ArrayExtensions.Join(_lines, ""); } }

        public IChartElement3 parent { get { return _owner; } }

        public ElementType ElementKind { get { return ElementType.DataPoint; } }

        public IColor defaultStroke { set { if (value != null) { _defaultStroke = value; } } }

        public RotatedRectangle _rectangleShape()
        {
            return null;
        }

        /// <summary>
        /// Gets the label position.
        /// </summary>
        /// <returns>Indicate the label position.</returns>
        public double _getPosition()
        {
            return _position;
        }

        /// <summary>
        /// Set the label position.
        /// </summary>
        /// <param name="position">The position of the label.
        /// <see cref="_LeftTop"/>
        /// <see cref="_RightTop"/>
        /// <see cref="_LeftBottom"/>
        /// <see cref="_RightBottom"/></param>
        public void _setPosition(double position)
        {
            _position = position;

            var rect = _rectangle();

            double dx;

            if (position == _LeftBottom || position == _LeftTop)
            {
                if (rect != null && rect.right > GetCenterX())
                {
                    dx = GetCenterX() - rect.right;
                    OffsetX(dx, true);
                }
            }
            else if (rect != null && rect.left < GetCenterX())
            {
                dx = GetCenterX() - rect.left;
                OffsetX(dx, true);
            }
        }

        /// <summary>
        /// Set the abscissa of the starting point.
        /// </summary>
        /// <param name="dx">The abscissa of the starting point.</param>
        /// <param name="keepOffset">Whether to keep the distance and recompute the angle; otherwise the distance is recomputed from the new coordinates.</param>
        /// <returns>Whether the update is successful.</returns>
        public bool OffsetX(double dx, bool keepOffset = true)
        {
            double previousY = default, deltaY = default;

            var rect = _rectangle();

            rect.left += dx;
            _origin.x += dx;
            _lineBounds.left += dx;

            if (keepOffset)
            {
                if (_offset.HasValue)
                {
                    if (MathHelper.abs(_origin.x - GetCenterX()) < _offset)
                    {
                        double angle = MathHelper.acos((_origin.x - GetCenterX()) / _offset);

                        if (_angle > MathHelper.PI && _angle < HashHelper.TwoPi)
                        {
                            angle = HashHelper.TwoPi - angle;
                        }

                        _angle = angle;
                        previousY = _origin.y;
                        _origin.y = MathHelper.sin(_angle) * _offset.Value + GetCenterY();
                        rect.top += _origin.y - previousY;
                        SetBounds(rect);
                        _lineBounds.top += _origin.y - previousY;
                        return true;
                    }
                }

                rect.left -= dx;
                SetBounds(rect);
                _origin.x -= dx;
                _lineBounds.left -= dx;
                return false;
            }

            var deltaX = _origin.x - GetCenterX();
            deltaY = _origin.y - GetCenterY();
            _offset = MathHelper.sqrt(deltaX * deltaX + deltaY * deltaY);
            return true;
        }

        /// <summary>
        /// Set the ordinate of the starting point.
        /// </summary>
        /// <param name="dy">The ordinate of the starting point.</param>
        /// <param name="keepOffset">Whether to keep the distance and recompute the angle; otherwise the distance is recomputed from the new coordinates.</param>
        /// <returns>Whether the update is successful.</returns>
        public bool _offsety(double dy, bool keepOffset)
        {
            double previousX = default, deltaY = default;

            var rect = _rectangle();

            rect.top += dy;
            _origin.y += dy;
            _lineBounds.top += dy;

            if (keepOffset)
            {
                if (_offset.HasValue)
                {
                    if (MathHelper.abs(_origin.y - GetCenterY()) < _offset)
                    {
                        double angle = MathHelper.asin((_origin.y - GetCenterY()) / _offset);

                        if (_angle >= MathHelper.PI / 2 && _angle < MathHelper.PI * 1.5)
                        {
                            angle = MathHelper.PI - angle;
                        }
                        else if (_angle > MathHelper.PI * 1.5 && _angle < HashHelper.TwoPi)
                        {
                            angle = HashHelper.TwoPi + angle;
                        }

                        _angle = angle;
                        previousX = _origin.x;
                        _origin.x = MathHelper.cos(_angle) * _offset.Value + GetCenterX();
                        rect.left += _origin.x - previousX;
                        SetBounds(rect);
                        _lineBounds.left += _origin.x - previousX;
                        return true;
                    }
                }

                rect.top -= dy;
                SetBounds(rect);
                _origin.y -= dy;
                _lineBounds.top -= dy;
                return false;
            }

            var deltaX = _origin.x - GetCenterX();
            deltaY = _origin.y - GetCenterY();
            _offset = MathHelper.sqrt(deltaX * deltaX + deltaY * deltaY);
            return true;
        }

        public double? _getAngle()
        {
            return _angle;
        }

        public void _setAngle(double? angle)
        {
            _angle = angle;

            UpdateStartPoint();
        }

        private void UpdateStartPoint()
        {
            if (_angle.HasValue && !NumberUtil.isNaN(_angle))
            {
                if (_offset.HasValue && !NumberUtil.isNaN(_offset))
                {
                    double angle = _angle.Value;
                    double offset = _offset.Value;
                    IPoint2 point = GeometryFactory.buildPoint(MathHelper.cos(angle) * offset + GetCenterX(), MathHelper.sin(angle) * offset + GetCenterY());

                    if (_origin != null)
                    {
                        double dx = point.x - _origin.x;
                        double dy = point.y - _origin.y;
                        IRectangle rect = _rectangle();
                        rect.left += dx;
                        rect.top += dy;
                        SetBounds(rect);
                        _lineBounds.left += dx;
                        _lineBounds.top += dy;
                    }

                    _origin = point;
                }
            }
        }

        public double? _getOffset()
        {
            return _offset;
        }

        public void _setOffset(double? offset)
        {
            _offset = offset;

            UpdateStartPoint();
        }

        public IPoint2 _startpoint()
        {
            return _origin;
        }

        public bool visible
        {
            get
            {
                return _visible;
            }

            set
            {
                _visible = value;
            }
        }

        public void _layoutLabel(IChartRenderer renderer, IRenderContext context)
        {
            _layout(renderer, null, context);
        }

        public void _layout(IChartRenderer renderer, IRectangle clip, IRenderContext context)
        {
            LayoutCore(renderer, clip, context);
        }

        /// <summary>
        /// Computes the geometry of the label.
        /// </summary>
        /// <param name="renderer">A rendering context.</param>
        /// <param name="clip">A clip rectangle.</param>
        /// <param name="context">A data context.</param>
        protected void LayoutCore(IChartRenderer renderer, IRectangle clip, IRenderContext context)
        {
            var textSize = default(ISize);
            var bounds = default(IRectangle);
            var lineSize = default(ISize);

            _lineBounds = GeometryFactory.buildRectangle(0, 0, 0, 0);
            textSize = GeometryFactory.buildSize(0, 0);

            renderer.beginTransform();
            ApplyTextStyle(renderer, _plotView);

            foreach (var line in _lines)
            {
                lineSize = renderer.measureSingleLineString(line);
                if (lineSize.width > textSize.width)
                {
                    textSize.width = lineSize.width;
                }

                textSize.height += lineSize.height;
            }

            _lineBounds.width = _LINESZIE;
            _lineBounds.height = textSize.height;
            renderer.restoreTransform();

            bounds = GeometryFactory.buildRectangle(_startpoint().x, _startpoint().y - textSize.height / 2, textSize.width + _lineBounds.width, textSize.height);

            if (_angle > MathHelper.PI / 2 && _angle < 1.5 * MathHelper.PI)
            {
                bounds.left -= bounds.width;
                _lineBounds.left = _origin.x - _lineBounds.width;
            }
            else
            {
                _lineBounds.left = _origin.x;
            }

            _lineBounds.top = bounds.top;
            SetBounds(bounds);
        }

        protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer renderer, IRenderContext context)
        {
            var frame = default(IRectangle);
            var lineSize = default(ISize);
            var bounds = _rectangle();

            renderer.beginTransform();
            ApplyTextStyle(renderer, _plotView);
            if (GetConnectingLineStyle(_plotView) != null)
            {
                renderer.beginTransform();
                DrawConnectingLine(renderer, _plotView);
                renderer.drawLine(_origin.x, _origin.y, _anchorPoint.x, _anchorPoint.y, null, null);
                renderer.drawLine(_lineBounds.left, _lineBounds.top + _lineBounds.height / 2, _lineBounds.right, _lineBounds.top + _lineBounds.height / 2, null, null);
                renderer.restoreTransform();
            }

            renderer.beginTransform();
            ApplyBorderStyle(renderer);
            ApplyFillStyle(renderer);

            frame = GeometryFactory.buildRectangle(bounds.left, bounds.top, bounds.width - _lineBounds.width, bounds.height);
            if (_position == _RightBottom || _position == _RightTop)
            {
                frame = GeometryFactory.buildRectangle(_lineBounds.right, bounds.top, bounds.width - _lineBounds.width, bounds.height);
            }

            if (!ColorBuilder._isTransparent(renderer.fill) || (renderer.strokeWidth.HasValue && renderer.strokeWidth > 0))
            {
                renderer.drawRect(frame.left, frame.top, frame.width, frame.height, null, null);
            }

            renderer.restoreTransform();

            double y = bounds.top;

            foreach (var line in _lines)
            {
                lineSize = renderer.measureSingleLineString(line);
                y += lineSize.height;

                if (_position == _LeftBottom || _position == _LeftTop)
                {
                    renderer.drawSingleLineString(line, bounds.left, y, null, null);
                }
                else
                {
                    renderer.drawSingleLineString(line, bounds.left + _lineBounds.width, y, null, null);
                }
            }

            renderer.restoreTransform();
        }

        /// <summary>
        /// Applies the text style of the label to the drawing context.
        /// </summary>
        /// <param name="renderer">The drawing context of draw label.</param>
        /// <param name="plotView">The plot view the label belongs to.</param>
        protected void ApplyTextStyle(IChartRenderer renderer, IPlotView plotView)
        {
            ChartStyleConverter._applyTextStyleOption(renderer, plotView._getPlotDefinition()._plotConfigOption.textStyle);
            ChartStyleConverter._applyStyleOption(renderer, plotView._getDataLabelOptionForPointView().style);
            ChartStyleConverter._applyTextStyleOption(renderer, plotView._getDataLabelOptionForPointView().textStyle);
        }

        /// <summary>
        /// Process the border of the pie chart label.
        /// </summary>
        /// <param name="renderer">The drawing context of draw label shape.</param>
        protected void ApplyBorderStyle(IChartRenderer renderer)
        {
            StyleBuilder._applyStyle(renderer, ChartDefaults._defaultBorderStyle());
            StyleBuilder._applyStroke(renderer, _defaultStroke);
            ChartStyleConverter._applyLineStyleFromStyleOption(renderer, _plotView._getPlotDefinition()._getDvConfigOption().style);
            ChartStyleConverter._applyLineStyleFromStyleOption(renderer, _plotView._getPlotDefinition()._getPlotAreaOption().style);
            ChartStyleConverter._applyLineStyleFromStyleOption(renderer, _plotView._getDataLabelOptionForPointView().style);
        }

        /// <summary>
        /// Applies the fill style of the label.
        /// </summary>
        /// <param name="renderer">The drawing context of draw label shape.</param>
        protected void ApplyFillStyle(IChartRenderer renderer)
        {
            StyleBuilder._applyFill(renderer, ChartColor._none());
            ChartStyleConverter._applyFillStyleFromStyleOption(renderer, _plotView._getPlotDefinition()._getDvConfigOption().style);
            ChartStyleConverter._applyFillStyleFromStyleOption(renderer, _plotView._getPlotDefinition()._getPlotAreaOption().style);
            ChartStyleConverter._applyFillStyleFromStyleOption(renderer, _plotView._getDataLabelOptionForPointView().style);
        }

        private StyleOption GetConnectingLineStyle(IPlotView plotView)
        {
            return _labelModel.connectingLineStyle;
        }

        protected void DrawConnectingLine(IChartRenderer renderer, IPlotView plotView)
        {
            IStyle2 style = default;
            var lineStyle = GetConnectingLineStyle(plotView);
            if (lineStyle != null)
            {
                style = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
                ChartStyleConverter._applyLineStyleFromStyleOption(style, lineStyle);

                if (style.stroke == null)
                {
                    style.stroke = _defaultStroke;
                }

                StyleBuilder._applyStyle(renderer, style);
            }
        }

        public bool? _getOverlap()
        {
            return false;
        }

        public void _setOverlap(bool? overlap)
        {

        }

        public IRotatedRectShape _getRotatedRectangle()
        {
            IRectangle rect = _rectangle();
            double centerX = rect.center.x;
            double centerY = rect.center.y;
            double width = rect.width;
            double height = rect.height;
            return new RotatedRectangle(centerX, centerY, width, height, _angle == null ? 0 : _angle.Value);
        }

        public string _getText()
        {
            return text;
        }

        public IHitTestResult _hitTest(IPoint2 point, int tolerance, IPredicate<IHitTestResult> filter)
        {
            return null;
        }

        public override IInterfaceQueryable queryInterface(string name)
        {
            if (name == ResourceStrings.LookupString("", 63458))
            {
                return this;
            }

            return base.queryInterface(name);
        }
    }
}
