/*
 * Represents one chart data point drawn as a symbol inside a rectangle. A layout reset rebuilds
 * the symbol definition from the plot's shape encoding, style shape and legend shape, and the
 * adorner corners are recomputed from the rectangle. Rendering flushes a one-item drawable
 * collection holding the point itself, and Draw hands off to _drawShape, which builds and renders
 * the symbol in the rectangle scaled by _scale. Animations rewrite _rect from cached rectangle
 * models. Hit testing, containment, bounds, perimeter samples and ripple symbols are all derived
 * from the same _rect and symbol definition.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SymbolDataPoint2 : CartesianPointView<ICartesianSeriesView, CartesianPointData, IPointStyleBuilder>, IChartPointView, IPointView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider, IBoundable, IBoundingRectangleProvider, IEvaluationContext, ITokenValueProvider, IIdentifierResolver, ITemplateFormatter, ISwapAxesProvider, IAxisModeProvider, IPointValueSource, IPointCoordinates, IShapeView, IUpdateAnimatedView, ICachedShapeView, IScaleAnimatedView, IRippleSymbolView, DefaultShapeSource, IRectShape, IShapeDrawer, IStyleProvider, IDrawable, IAnnotationElement
    {
        /// <summary>
        /// Holds only this point. It is returned for the ISymbolSupport interface, it is flushed by
        /// RenderContent, and its contains check gates hit testing.
        /// </summary>
        private readonly DrawableCollection _primitiveList;
        /// <summary>
        /// Coordinate set through _setCoordinateValue; while it is null, _getX and _getY return
        /// null.
        /// </summary>
        private IPoint2 _coordinateValue;
        /// <summary>
        /// Style built lazily by _getStyle1 and reused on every later call.
        /// </summary>
        private IStyle2 _internalDataPointStyle;
        /// <summary>
        /// Symbol rectangle, set by _setRect and the animation methods. While it is null, drawing
        /// does nothing, ripples return null, containment is false and the perimeter lists are
        /// empty.
        /// </summary>
        private IRectangle _rect;
        /// <summary>
        /// Rebuilt on every ResetLayoutData; while it is null no symbol is drawn or built.
        /// </summary>
        private ISymbolDefinition _symbolDef;

        public SymbolDataPoint2(ICartesianSeriesView seriesView, CartesianPointData dataPoint, int dataIndex) : base(seriesView, dataPoint, dataIndex)
        {
            _primitiveList = new DrawableCollection(new IDrawable[] { this });
            _coordinateValue = null;
            _internalDataPointStyle = null;
        }

        protected override IPointStyleBuilder CreateColorBuilder()
        {
            // Styles are applied through a SymbolShapeProvider for this point type, whose ToPoint
            // checks the view's interfaces before casting.
            return new SymbolShapeProvider<SymbolDataPoint2>(true);
        }

        #region symbolSupport

        /// <summary>
        /// Returns the point itself, so Draw's call on the shape drawer lands in _drawShape below.
        /// </summary>
        public IShapeDrawer _getGraphicsShape()
        {
            return this;
        }

        public string _getDefaultShape()
        {
            // Passed as the default shape to the symbol definition policy in
            // BuildSymbolDefinition.
            return "";
        }

        public IRectangle _getRect()
        {
            return _rect;
        }
        public void _setRect(IRectangle value)
        {
            _rect = value;
        }

        public ISymbolDefinition _getSymbolDef()
        {
            return _symbolDef;
        }
        public IStyle2 _getStyle(IRenderContext options)
        {
            // Produces the style that createSymbol receives, with the external style applied on
            // top of the computed style.
            IStyle2 style = _calculateStyle(options);
            ApplyExternalStyle(style);
            return style;
        }

        public void _drawShape(IChartRenderer graphics, IRenderContext options)
        {
            // Nothing can be drawn until both a rectangle and a symbol definition exist.
            if (_getRect() == null || _getSymbolDef() == null)
            {
                return;
            }
            // The symbol is built in the rectangle scaled by _scale, the same scaling _contains
            // uses, so the hit area matches what is drawn.
            ISymbol symbol = _getSymbolDef().createSymbol(RectangleHelper._scaleRectangle(_getRect(), _scale), _getStyle(options), default, default);
            if (null != symbol)
            {
                // The transform pair brackets only the symbol render. The renderer style is
                // cleared first, since the symbol carries the style from _getStyle.
                graphics.beginTransform();
                StyleBuilder._clearStyle(graphics);
                symbol.render(graphics, options);
                graphics.restoreTransform();
            }
        }

        public IAnimationCache _getCache()
        {
            // Snapshot of the current rectangle model, later passed back as last or cache to the
            // animation methods.
            return new SymbolRectModel(this);
        }

        public void _runUpdateAnimation(IAnimationCache last, IAnimationCache cache, double percent)
        {
            // With no previous snapshot the symbol grows from its center. For a 10 by 20 rectangle
            // centered at (50, 50) and percent 0.5, a width of 5 and a height of 10 give a
            // rectangle starting at (47.5, 45). Negative products are clamped to 0.
            if (last == null)
            {
                if (false == (cache is ISymbolRectModel))
                    return;
                var newCache = (ISymbolRectModel)cache;
                var newRect = newCache._getRect();
                var newCenter = newRect.center;
                var newWidth = Math.Max(newRect.width * percent, 0);
                var newHeight = Math.Max(newRect.height * percent, 0);
                _rect = GeometryFactory.buildRectangle(newCenter.x - newWidth / 2, newCenter.y - newHeight / 2, newWidth, newHeight);
                // Adorner corners derive from _rect, so they are reset after every rectangle
                // change.
                ResetAdornerLocations();
                return;
            }
            // Both snapshots must be rectangle models; otherwise _rect keeps its current value.
            if (cache == null)
                return;
            if (false == (last is ISymbolRectModel))
                return;
            if (false == (cache is ISymbolRectModel))
                return;

            var lastCache = (ISymbolRectModel)last;
            var currentCache = (ISymbolRectModel)cache;

            // Between two snapshots, the rectangle is interpolated by percent.
            _rect = ChartInterpolation.InterpolateRectangle(lastCache._getRect(), currentCache._getRect(), percent);
            ResetAdornerLocations();
        }
        /// <summary>
        /// Scales the cached rectangle about its center by scaleRatio, clamping width and height at
        /// 0. A ratio of 1.2 turns 10 by 10 into 12 by 12 on the same center.
        /// </summary>
        public void _runPercentageScaleAnimation(IAnimationCache cache, double scaleRatio)
        {
            if (false == (cache is ISymbolRectModel))
                return;
            var currentCache = (ISymbolRectModel)cache;
            var center = currentCache._getRect().center;
            var width = Math.Max(currentCache._getRect().width * scaleRatio, 0);
            var height = Math.Max(currentCache._getRect().height * scaleRatio, 0);
            _rect = GeometryFactory.buildRectangle(center.x - width / 2, center.y - height / 2, width, height);
            ResetAdornerLocations();
        }

        /// <summary>
        /// Adds pixelChangeValue to both width and height around the cached center. A 10 by 10
        /// rectangle with -15 becomes 0 by 0 instead of negative.
        /// </summary>
        public void _runPixelScaleAnimation(IAnimationCache cache, double pixelChangeValue)
        {
            if (false == (cache is ISymbolRectModel))
                return;
            var currentCache = (ISymbolRectModel)cache;
            var center = currentCache._getRect().center;
            var width = Math.Max(currentCache._getRect().width + pixelChangeValue, 0);
            var height = Math.Max(currentCache._getRect().height + pixelChangeValue, 0);
            _rect = GeometryFactory.buildRectangle(center.x - width / 2, center.y - height / 2, width, height);
            ResetAdornerLocations();
        }

        /// <summary>
        /// Builds a ring from the symbol in the current rectangle and a same-shaped outer symbol
        /// scaled about the center; a percentage of 1.5 on 10 by 10 gives a 15 by 15 outer symbol.
        /// Unlike the animations, sizes are not clamped here and _scale is not applied.
        /// </summary>
        public ISymbol _getRippleSymbolByPercentage(double percentage)
        {
            IRectangle rect = _getRect();
            ISymbolDefinition symbolDef = _getSymbolDef();
            if (rect == null || symbolDef == null)
            {
                return null;
            }
            // Style is computed with a new RenderState because no render context is passed in.
            IStyle2 style = _getStyle(new RenderState());
            double width = rect.width * percentage;
            double height = rect.height * percentage;
            IPoint2 center = rect.center;
            IRectangle outerRectangle = GeometryFactory.buildRectangle(center.x - width / 2, center.y - height / 2, width, height);
            return ShapeBuilder2._buildSymbolRingSymbol(symbolDef.createSymbol(rect, style, default, default), symbolDef.createSymbol(outerRectangle, style, default, default));
        }
        /// <summary>
        /// Same ring as the percentage ripple, but the outer size is the current width and height
        /// plus pixelChangeValue.
        /// </summary>
        public ISymbol _getRippleSymbolByPixel(double pixelChangeValue)
        {
            IRectangle rect = _getRect();
            ISymbolDefinition symbolDef = _getSymbolDef();
            if (rect == null || symbolDef == null)
            {
                return null;
            }
            IStyle2 style = _getStyle(new RenderState());
            double width = rect.width + pixelChangeValue;
            double height = rect.height + pixelChangeValue;
            IPoint2 center = rect.center;
            IRectangle outerRectangle = GeometryFactory.buildRectangle(center.x - width / 2, center.y - height / 2, width, height);
            return ShapeBuilder2._buildSymbolRingSymbol(symbolDef.createSymbol(rect, style, default, default), symbolDef.createSymbol(outerRectangle, style, default, default));
        }

        public override IInterfaceQueryable queryInterface(string name)
        {
            // Symbol support is exposed as the one-item drawable collection rather than as the
            // point; every other name goes to the base lookup.
            if (name == "ISymbolSupport")
            {
                return _primitiveList;
            }
            return base.queryInterface(name);
        }

        #endregion

        /// <summary>
        /// Selects the symbol definition from the plot's symbol definition providers. When the
        /// plot's shape encoding is an aggregate field encoding, the aggregated value of its data
        /// field is computed and passed along so the policy can choose by value; otherwise that
        /// value stays null. The style shape, legend shape and default shape go to the policy as
        /// well.
        /// </summary>
        private ISymbolDefinition BuildSymbolDefinition()
        {
            SeriesDefinition cartesianPlot = GetCartesianPlotView()._getCartesianPlotDefinition();
            ChartValue aggregateValue = null;
            ILegendDefinition2 encoding = cartesianPlot._getGenericEncodingsDefinition()._getShapeEncodingDefinition();

            if (encoding is IAggregateFieldLegendEncoding)
            {
                IAggregateFieldLegendEncoding shapeEncoding = (IAggregateFieldLegendEncoding)encoding;
                aggregateValue = _getAggregateValue(shapeEncoding._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), shapeEncoding._getAggregateFieldLegendEncodingDefinition()._aggregate);
            }
            string style = _getStyleSymbolShape();
            string legend = _getLegendShape();
            string defaultValue = _getDefaultShape();
            return SymbolDefinitionGetPolicy.defaultSymbolDefinitionGetPolicy().getSymbolDefinition(cartesianPlot._getSymbolDefinitionProviderList(), aggregateValue, style, legend, defaultValue);
        }

        /// <summary>
        /// Perimeter samples are computed lazily from the current rectangle on the first request;
        /// _getYs shares the same calculation.
        /// </summary>
        public override List<double> _getXs()
        {
            if (xs == null)
            {
                CalculatePerimeter();
            }
            return xs;
        }

        public override List<double> _getYs()
        {
            if (ys == null)
            {
                CalculatePerimeter();
            }
            return ys;
        }

        protected override void ResetLayoutData(IChartRenderer graphics, IRenderContext options)
        {
            // The base reset runs first. The symbol definition is then rebuilt from the current
            // plot settings, and adorner locations are reset because they depend on the layout.
            base.ResetLayoutData(graphics, options);
            _symbolDef = BuildSymbolDefinition();
            ResetAdornerLocations();
        }
        /// <summary>
        /// Fills xs and ys with points sampled along the rectangle outline; with no rectangle, both
        /// become empty lists.
        /// </summary>
        private void CalculatePerimeter()
        {
            IRectangle rect = _getRect();
            if (rect == null)
            {
                _setXs(new List<double>());
                _setYs(new List<double>());
                return;
            }
            IPointData result = ChartGeometryHelper.SampleRectangleOutline(rect, 20);
            _setXs(result._xs);
            _setYs(result._ys);
        }
        /// <summary>
        /// PointView_Rendering
        /// </summary>
        public void Draw(IChartRenderer graphics, IRenderContext options)
        {
            // Draws only when showSymbol allows it.
            if (this.showSymbol())
            {
                var graphicsShape = _getGraphicsShape();
                graphicsShape._drawShape(graphics, options);
            }
        }
        public bool _cutOff()
        {
            return false;
        }
        /// <summary>
        /// For Y values, a bar model yields its primary display value and a range point its upper
        /// value, each as a one-item list. Every other case, including all X requests, falls back
        /// to the base.
        /// </summary>
        public override List<double?> _getYValues(bool isY)
        {
            if (isY)
            {
                switch (model)
                {
                    case BarSeriesModel _:
                        return new List<double?> { GetPrimaryDisplayValue() };

                    case IRangePoint _:
                        return new List<double?> { GetUpperDisplayValue() };

                    default:
                        break;
                }
            }
            return base._getYValues(isY);
        }

        public override IHitTestResult _hitTest(IPoint2 mousePosition, int zIndex, IPredicate<IHitTestResult> filter)
        {
            // A hit needs the matching z level and a position inside the collection. The point
            // layout list view then gets the first chance, so its hit wins; otherwise a point
            // result is created and dropped if the filter rejects it.
            if (_zLevel != zIndex)
                return null;
            if (!_primitiveList.contains(mousePosition))
                return null;

            IPlotLayoutView pointLayoutListView = _pointLayoutListView();
            IHitTestResult result = pointLayoutListView == null ? null : pointLayoutListView._hitTest(mousePosition, zIndex, filter);
            if (null != result)
                return result;

            IHitTestResult hitTestResult = CreatePointView(mousePosition, null);
            if (filter != null)
            {
                if (filter.predicate(hitTestResult) == false)
                    return null;
            }
            return hitTestResult;
        }

        protected override void RenderContent(IChartRenderer graphics, IRenderContext options)
        {
            _primitiveList._flush(graphics, options);
        }

        public override IStyle2 _calculateStyle(IRenderContext style)
        {
            IStyle2 cloneStyle = base._calculateStyle(style);
            ApplyExternalStyle(cloneStyle);
            return cloneStyle;
        }

        /// <summary>
        /// Returns null when there is no rectangle, and otherwise a clone of it; the outline
        /// rectangle and the layout options reuse this result.
        /// </summary>
        public override IRectangle _getBoundingRectangle()
        {
            if (_getRect() == null)
                return null;
            return _getRect().clone();
        }

        public override IRectangle _getOutlineRectangle()
        {
            return _getBoundingRectangle();
        }

        /// <summary>
        /// Corners are listed top-left, bottom-right, top-right, bottom-left. A zero or negative
        /// width or height is set to 2 before the corners are read, so a collapsed symbol still has
        /// a nonzero size for its corners.
        /// </summary>
        protected override List<IPoint2> CreateAdornerLocations()
        {
            List<IPoint2> list = new List<IPoint2>();
            IRectangle outline = _getBoundingRectangle();
            if (outline.width <= 0)
            {
                outline.width = 2;
            }
            if (outline.height <= 0)
            {
                outline.height = 2;
            }
            list.Add(GeometryFactory.buildPoint(outline.left, outline.top));
            list.Add(GeometryFactory.buildPoint(outline.right, outline.bottom));
            list.Add(GeometryFactory.buildPoint(outline.right, outline.top));
            list.Add(GeometryFactory.buildPoint(outline.left, outline.bottom));
            return list;
        }

        protected override IRectangle CreateLayoutOptions()
        {
            return _getBoundingRectangle();
        }

        /// <summary>
        /// The shape is an unrotated rectangle centered on _rect; with no rectangle, a zero-sized
        /// one at the origin is returned.
        /// </summary>
        public override IShape _shape()
        {
            IRectangle rect = _getRect();
            if (rect != null)
            {
                IPoint2 center = rect.center;
                return new RotatedRectangle(center.x, center.y, rect.width, rect.height, 0);
            }
            return new RotatedRectangle(0, 0, 0, 0, 0);
        }
        /// <summary>
        /// Containment follows the actual symbol outline built in the _scale-scaled rectangle.
        /// Without a symbol definition or symbol, it falls back to the unscaled rectangle; with no
        /// rectangle, nothing is contained.
        /// </summary>
        public override bool _contains(double x, double y)
        {
            IPoint2 point = GeometryFactory.buildPoint(x, y);
            IRectangle rect = _getRect();
            if (rect == null)
            {
                return false;
            }
            ISymbolDefinition symbolDef = _getSymbolDef();
            if (symbolDef != null)
            {
                ISymbol symbol = symbolDef.createSymbol(RectangleHelper._scaleRectangle(_getRect(), _scale), _getStyle(new RenderState()), default, default);
                if (symbol != null)
                {
                    return symbol.contains(point);
                }
            }
            return rect.contains(point);
        }

        public override bool _isVisible()
        {
            // Points whose value lies outside the axes range are hidden, whatever the base
            // reports.
            if (valueIsOutOfAxesRange == true)
                return false;
            return base._isVisible();
        }
        public IPoint2 _getCoordinateValue()
        {
            return _coordinateValue;
        }
        public void _setCoordinateValue(IPoint2 value)
        {
            _coordinateValue = value;
        }

        /// <summary>
        /// Built once on the first call from an empty style plus the data point style option, then
        /// reused, so later option changes do not reach this method's result.
        /// </summary>
        public IStyle2 _getStyle1()
        {
            if (_internalDataPointStyle == null)
            {
                _internalDataPointStyle = StyleBuilder._buildStyle(default(double?), null, default(double?), null, default(double?), null, default(bool?));
                ApplyStyleOption(_internalDataPointStyle);
            }
            return _internalDataPointStyle;
        }
        /// <summary>
        /// Overridable hook that fills the cached style from the internal style option.
        /// </summary>
        protected virtual void ApplyStyleOption(IStyle2 style)
        {
            ChartStyleConverter._applyDataPointStyleOption(style, _internalStyle());
        }
        public double? _getX()
        {
            return _coordinateValue == null ? default : _coordinateValue.x;
        }
        public double? _getY()
        {
            return _coordinateValue == null ? default : _coordinateValue.y;
        }

        /// <summary>
        /// Each symbol style getter returns null when its marker or selection style option is
        /// missing, and otherwise that option's symbolStyle; the hover getter reads from the plot
        /// view.
        /// </summary>
        public StyleOption _getSymbolStyleOption()
        {
            IMarkerStyle style = _getDataPointStyleOption();
            if (style == null)
                return null;
            return style.symbolStyle;
        }
        public StyleOption _getSelectedSymbolStyleOption()
        {
            SelectionStyleOption style = _getSelectedStyleOption();
            if (style == null)
                return null;
            return style.symbolStyle;
        }
        public StyleOption _getUnselectedSymbolStyleOption()
        {
            SelectionStyleOption style = _getUnselectedStyleOption();
            if (style == null)
                return null;
            return style.symbolStyle;
        }
        public StyleOption _getHoverSymbolStyleOption()
        {
            IMarkerStyle plotStyleOption = _getPlotView()._getHoverStyleOption();
            if (plotStyleOption == null)
                return null;
            return plotStyleOption.symbolStyle;
        }
    }
}
