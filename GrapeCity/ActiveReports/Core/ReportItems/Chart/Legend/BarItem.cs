/*
 * Lays out, draws and animates one bar of a cartesian bar plot. ResetLayoutData maps the point's x
 * and y domain range through the axis scale models into a pixel rectangle, applies bar layout and
 * offsets, and stores it in _barRectangle. Drawing, hit testing, bounds, adorner corners, outline
 * sampling and ripple paths all read that one rectangle. The animation methods rewrite it from
 * cached IBarPointView snapshots made by _getCache, then call ResetAdornerLocations so adorners
 * follow the bar. Quadrangle styles come from merging the point, selection and hover option
 * layers, and rule actions can set per-bar offsets that replace the group view's offsets.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BarItem : FunnelShapeBase<CartesianPointData>, AttachmentHost, IFunnelLayout, IPointView, IPointView2,
        IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView,
        ISelectionView, IIdentifiableView, IConditionalFormattingTarget, ILegendColorAccessor,
        ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor, ILegendBackgroundColorAccessor,
        IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost,
        IPlotDefinitionProvider, IBoundable, IBoundingRectangleProvider, IEvaluationContext, ITokenValueProvider,
        IIdentifierResolver, ITemplateFormatter, ISwapAxesProvider, IAxisModeProvider, IShapeView, IUpdateAnimatedView,
        ICachedShapeView, IScaleAnimatedView, IRippleShapeView, IBarShapeView, IShapeDrawer, IStyleProvider, IDataBound,
        DataBinding, IPointModel
    {
        /// <summary>
        /// Null when the options object passed to the constructor is not a BarLayout; read only in
        /// ResetLayoutData when the y domain collapses to one value.
        /// </summary>
        private readonly BarLayout _barLayout;
        /// <summary>
        /// Per-bar override of the group view's x offset; null means the group offset is used.
        /// ComputeXOffset scales it by the bar's x size in pixels.
        /// </summary>
        private double? _xOffset;
        /// <summary>
        /// Per-bar override of the group view's y offset; null means the group offset is used.
        /// ComputeYOffset applies it unscaled.
        /// </summary>
        private double? _yOffset;

        /// <summary>
        /// Starts empty and gets its real size from ResetLayoutData. The grow and scale animations
        /// then change its fields in place, while the update animation replaces the whole object.
        /// </summary>
        private IRectangle _barRectangle = EmptyRectangleFactory._buildEmptyRectangle();

        public BarItem(ICartesianSeriesView seriesView, CartesianPointData data, int index, IInterfaceQueryable options)
            : base(seriesView, data, index)
        {
            _barLayout = options as BarLayout;
        }

        /// <summary>
        /// Handles two rule action names that set xOffset and yOffset; any other name goes to the
        /// base class. Non-string values are converted to numbers, null clears the override, and
        /// strings are parsed as numbers.
        /// </summary>
        protected override void SetRuleActionValue(string name, object value)
        {
            if (name == ResourceStrings.LookupString("", 59663))
            {
                if (HashHelper._anyObjectIsString(value) == false)
                {
                    // A null value clears the override, so ComputeXOffset falls back to the group
                    // view's offset again.
                    xOffset = value != null ? HashHelper._anyObjectToNumber(value) : default(double?);
                    return;
                }

                // String values go through number parsing instead of direct conversion.
                xOffset = HashHelper._parseStringToNumber(HashHelper._anyObjectToString(value));
            }
            else if (name == ResourceStrings.LookupString("", 58069))
            {
                if (HashHelper._anyObjectIsString(value) == false)
                {
                    // A null value clears the override, so ComputeYOffset falls back to the group
                    // view's offset.
                    yOffset = value != null ? HashHelper._anyObjectToNumber(value) : default(double?);
                    return;
                }

                yOffset = HashHelper._parseStringToNumber(HashHelper._anyObjectToString(value));
            }
            else
            {
                base.SetRuleActionValue(name, value);
            }
        }

        public double? xOffset
        {
            get { return _xOffset; }
            set { _xOffset = value; }
        }

        public double? yOffset
        {
            get { return _yOffset; }
            set { _yOffset = value; }
        }

        /// <summary>
        /// The bar is its own shape drawer, so Draw reaches _drawShape through this accessor.
        /// </summary>
        public IShapeDrawer _getGraphicsShape()
        {
            return this;
        }

        public IRectangle _getBarRectangle()
        {
            return _barRectangle;
        }

        /// <summary>
        /// Returns null when the plot's config option has no bar section; the ripple path and the
        /// outline sampling both use this radius.
        /// </summary>
        public IBorderRadius _getBorderRadius()
        {
            var bar = _getPlotDefinition()._getDvConfigOption().bar;
            return bar == null ? null : bar.borderRadius;
        }

        /// <summary>
        /// The external style is applied after the calculated one, so its values are applied on top
        /// of the computed style.
        /// </summary>
        public IStyle2 _getStyle(IRenderContext context)
        {
            var style = _calculateStyle(context);
            ApplyExternalStyle(style);
            return style;
        }

        /// <summary>
        /// Returns null when none of the point, selection or hover layers has a quadrangle style.
        /// </summary>
        public IStyle2 _getQuadrangleStyle(IRenderContext context)
        {
            var option = GetQuadrangleStyleOption(context);
            if (option != null)
            {
                var style = StyleBuilder._buildStyle();
                ChartStyleConverter._applyStyleOption(style, option);
                return style;
            }

            return null;
        }

        /// <summary>
        /// Each border getter builds a style only when the merged option has that side's border,
        /// and returns null otherwise.
        /// </summary>
        public IStyle2 _getTopBorderStyle(IRenderContext context)
        {
            var option = GetQuadrangleStyleOption(context);
            if (option != null && option.topBorder != null)
            {
                var style = StyleBuilder._buildStyle();
                ChartStyleConverter._applyStyleOption(style, option.topBorder);
                return style;
            }

            return null;
        }

        public IStyle2 _getBottomBorderStyle(IRenderContext context)
        {
            var option = GetQuadrangleStyleOption(context);
            if (option != null && option.bottomBorder != null)
            {
                var style = StyleBuilder._buildStyle();
                ChartStyleConverter._applyStyleOption(style, option.bottomBorder);
                return style;
            }

            return null;
        }

        public IStyle2 _getLeftBorderStyle(IRenderContext context)
        {
            var option = GetQuadrangleStyleOption(context);
            if (option != null && option.leftBorder != null)
            {
                var style = StyleBuilder._buildStyle();
                ChartStyleConverter._applyStyleOption(style, option.leftBorder);
                return style;
            }

            return null;
        }

        public IStyle2 _getRightBorderStyle(IRenderContext context)
        {
            var option = GetQuadrangleStyleOption(context);
            if (option != null && option.rightBorder != null)
            {
                var style = StyleBuilder._buildStyle();
                ChartStyleConverter._applyStyleOption(style, option.rightBorder);
                return style;
            }

            return null;
        }

        /// <summary>
        /// Draws only when the plot view is a BarPlotView; otherwise nothing is rendered. The style
        /// is cleared before this bar's style is applied, and the transform is begun and restored
        /// around the render call.
        /// </summary>
        public void _drawShape(IChartRenderer renderer, IRenderContext context)
        {
            var plotView = _getPlotView();
            if (plotView is BarPlotView)
            {
                var render = ((BarPlotView) plotView)._getBarPointViewRender();
                renderer.beginTransform();
                StyleBuilder._clearStyle(renderer);
                StyleBuilder._applyStyle(renderer, _getStyle(context));
                render._render(this, renderer, context);
                renderer.restoreTransform();
            }
        }

        public IAnimationCache _getCache()
        {
            // The snapshot wraps this bar; _runUpdateAnimation later reads its rectangle as the
            // start or target geometry.
            return new BarPointView2(this);
        }

        /// <summary>
        /// Two cases are handled. With no old cache, the bar grows from its base edge to the target
        /// size; with two bar snapshots, the whole rectangle is interpolated between them. Any
        /// other combination leaves the rectangle unchanged.
        /// </summary>
        public void _runUpdateAnimation(IAnimationCache oldCache, IAnimationCache newCache, double progress)
        {
            if (oldCache == null && newCache != null)
            {
                if (newCache is IBarPointView)
                {
                    var target = newCache as IBarPointView;
                    var reversed = _reversed();
                    var positive = _isPositive();
                    var swapAxes = _getSwapAxes();
                    if (swapAxes)
                    {
                        // For horizontal bars, when reversed equals positive the left edge moves
                        // so the right edge stays put. For example, target left 10, width 100 and
                        // progress 0.25 give left 85 and width 25, so the right edge stays at 110.
                        if (reversed == positive)
                        {
                            _barRectangle.left = target._getRectangle().left + (1 - progress) * target._getRectangle().width;
                        }

                        _barRectangle.width = target._getRectangle().width * progress;
                    }
                    else
                    {
                        // For vertical bars, when reversed differs from positive the top moves so
                        // the bottom edge stays fixed. Otherwise only the height changes and the
                        // current top is kept.
                        if (reversed != positive)
                        {
                            _barRectangle.top = target._getRectangle().top + (1 - progress) * target._getRectangle().height;
                        }

                        _barRectangle.height = target._getRectangle().height * progress;
                    }

                    ResetAdornerLocations();
                }
            }
            else if (oldCache != null && newCache != null && (oldCache is IBarPointView) && (newCache is IBarPointView))
            {
                var source = oldCache as IBarPointView;
                var target = newCache as IBarPointView;
                // Replaces the rectangle object rather than mutating it, so the cached snapshots
                // are not altered.
                _barRectangle = ChartInterpolation.InterpolateRectangle(source._getRectangle(), target._getRectangle(), progress);
                ResetAdornerLocations();
            }
        }

        /// <summary>
        /// Scales the bar's thickness (height when axes are swapped, width otherwise) around its
        /// centre. For example, width 20 and percentage 1.5 give width 30 and move left by
        /// (0.5*20)/2 = 5.
        /// </summary>
        public void _runPercentageScaleAnimation(IAnimationCache cache, double percentage)
        {
            if (cache is IBarPointView)
            {
                var view = cache as IBarPointView;
                if (_getSwapAxes())
                {
                    _barRectangle.height = view._getRectangle().height * percentage;
                    _barRectangle.top = view._getRectangle().top - ((percentage - 1) * view._getRectangle().height / 2);
                }
                else
                {
                    _barRectangle.width = view._getRectangle().width * percentage;
                    _barRectangle.left = view._getRectangle().left - ((percentage - 1) * view._getRectangle().width / 2);
                }

                ResetAdornerLocations();
            }
        }

        /// <summary>
        /// Like the percentage version, but adds a fixed pixel amount around the centre: 10 pixels
        /// widen the bar by 10 and move left by 5.
        /// </summary>
        public void _runPixelScaleAnimation(IAnimationCache cache, double pixels)
        {
            if (cache is IBarPointView)
            {
                var view = cache as IBarPointView;
                if (_getSwapAxes())
                {
                    _barRectangle.height = view._getRectangle().height + pixels;
                    _barRectangle.top = view._getRectangle().top - (pixels / 2);
                }
                else
                {
                    _barRectangle.width = view._getRectangle().width + pixels;
                    _barRectangle.left = view._getRectangle().left - (pixels / 2);
                }

                ResetAdornerLocations();
            }
        }

        /// <summary>
        /// Turns a percentage into a ripple thickness using the current rectangle, not a cache. For
        /// example, width 20 at 1.5 gives a size of 10 (swapped axes use the height).
        /// </summary>
        public IPath _getRipplePathByPercentage(double percentage)
        {
            if (_getSwapAxes())
            {
                return BuildRipplePath(_getBarRectangle().height * (percentage - 1));
            }

            return BuildRipplePath(_getBarRectangle().width * (percentage - 1));
        }

        public IPath _getRipplePathByPixel(double pixels)
        {
            return BuildRipplePath(pixels);
        }

        /// <summary>
        /// Builds a ring between the bar and an outer rectangle grown by size. A baseline point
        /// does not grow past its base edge; any other point grows by size/2 on all four sides.
        /// </summary>
        private IPath BuildRipplePath(double size)
        {
            IRectangle outer = null;
            var inner = _getBarRectangle();
            var swapAxes = _getSwapAxes();
            var reversed = _reversed();
            var positive = _isPositive();
            if (_isBaseLinePoint())
            {
                if (swapAxes == false)
                {
                    // In the vertical case with reversed differing from positive, the top moves up
                    // by size/2 while the height grows by only size/2, so the bottom edge stays
                    // where it is.
                    if (reversed != positive)
                    {
                        outer = GeometryFactory.buildRectangle(inner.left - size * 0.5, inner.top - size * 0.5,
                            inner.width + size, inner.height + size * 0.5);
                    }
                    else
                    {
                        // Otherwise the top stays fixed and the extra half size extends downward
                        // only.
                        outer = GeometryFactory.buildRectangle(inner.left - size * 0.5, inner.top,
                            inner.width + size, inner.height + size * 0.5);
                    }
                }
                else if (reversed != positive)
                {
                    // In the horizontal case the left edge stays fixed and the width grows by
                    // size/2 to the right, while the height grows on both sides.
                    outer = GeometryFactory.buildRectangle(inner.left, inner.top - size * 0.5,
                        inner.width + size * 0.5, inner.height + size);
                }
                else
                {
                    // Here the left moves by size/2 and the width grows by the same amount, so the
                    // right edge stays fixed.
                    outer = GeometryFactory.buildRectangle(inner.left - size * 0.5, inner.top - size * 0.5,
                        inner.width + size * 0.5, inner.height + size);
                }
            }
            else
            {
                outer = GeometryFactory.buildRectangle(inner.left - size * 0.5, inner.top - size * 0.5,
                    inner.width + size, inner.height + size);
            }

            if (outer != null)
            {
                // The ring follows the bar's configured border radius, which may be null.
                return RadiusPathBuilder._buildRectangleRingWithBorderRadius(inner, outer, _getBorderRadius());
            }

            return null;
        }

        /// <summary>
        /// Drawing goes through the shape drawer, which is this bar's _drawShape.
        /// </summary>
        public override void Draw(IChartRenderer renderer, IRenderContext context)
        {
            _getGraphicsShape()._drawShape(renderer, context);
        }

        /// <summary>
        /// The outline samples are built on first request when xs is null; BuildOutlinePoints sets
        /// both xs and ys together.
        /// </summary>
        public override List<double> _getXs()
        {
            if (xs == null)
            {
                BuildOutlinePoints();
            }

            return xs;
        }

        public override List<double> _getYs()
        {
            if (ys == null)
            {
                BuildOutlinePoints();
            }

            return ys;
        }

        /// <summary>
        /// Collects up to five quadrangle layers and merges them into a new BorderOptions in this
        /// order: point, selected, API selected, unselected, hover. Selection layers count only
        /// when the plot has a selection, and the selected and unselected layers exclude each
        /// other.
        /// </summary>
        private QuadrangleStyleOption GetQuadrangleStyleOption(IRenderContext context)
        {
            var pointStyle = _getDataPointStyleOption();
            QuadrangleStyleOption pointQuadrangle = null;
            if (pointStyle != null)
            {
                pointQuadrangle = pointStyle.quadrangleStyle;
            }

            QuadrangleStyleOption selectedQuadrangle = null;
            QuadrangleStyleOption apiSelectedQuadrangle = null;
            QuadrangleStyleOption unselectedQuadrangle = null;
            QuadrangleStyleOption hoverQuadrangle = null;
            if (HasPlotSelection())
            {
                if (_isSelected())
                {
                    var selectedStyle = _getSelectedStyleOption();
                    if (selectedStyle != null)
                    {
                        selectedQuadrangle = selectedStyle.quadrangleStyle;
                    }

                    // The API-selected style comes from the render context, not from the plot
                    // definition.
                    var apiSelectedStyle = context.apiSelectedStyle;
                    if (apiSelectedStyle != null && apiSelectedStyle.quadrangleStyle != null)
                    {
                        apiSelectedQuadrangle = apiSelectedStyle.quadrangleStyle;
                    }
                }
                else
                {
                    var unselectedStyle = _getUnselectedStyleOption();
                    if (unselectedStyle != null)
                    {
                        unselectedQuadrangle = unselectedStyle.quadrangleStyle;
                    }
                }
            }

            if (_isHover())
            {
                var hoverStyle = _getPlotDefinition()._plotConfigOption.hoverStyle;
                if (hoverStyle != null && hoverStyle.quadrangleStyle != null)
                {
                    hoverQuadrangle = hoverStyle.quadrangleStyle;
                }
            }

            // Returns null only when all five layers are null, so callers can skip building a
            // style.
            if (pointQuadrangle == null)
            {
                if (selectedQuadrangle == null)
                {
                    if (apiSelectedQuadrangle == null)
                    {
                        if (unselectedQuadrangle == null)
                        {
                            if (hoverQuadrangle == null)
                            {
                                return null;
                            }
                        }
                    }
                }
            }

            var merged = new BorderOptions();
            QuadrangleStyleMerger._mergeQuadrangleStyleOption(merged, pointQuadrangle);
            QuadrangleStyleMerger._mergeQuadrangleStyleOption(merged, selectedQuadrangle);
            QuadrangleStyleMerger._mergeQuadrangleStyleOption(merged, apiSelectedQuadrangle);
            QuadrangleStyleMerger._mergeQuadrangleStyleOption(merged, unselectedQuadrangle);
            QuadrangleStyleMerger._mergeQuadrangleStyleOption(merged, hoverQuadrangle);
            return merged;
        }

        /// <summary>
        /// Samples the bar outline into xs and ys. It uses the rounded-rectangle outline when a
        /// rounded shape can be built with the configured radius, and the plain rectangle outline
        /// otherwise; both calls pass the same 3.0 argument.
        /// </summary>
        private void BuildOutlinePoints()
        {
            var bar = _getPlotDefinition()._getDvConfigOption().bar;
            var borderRadius = (bar == null) ? null : bar.borderRadius;
            var roundedRectangle = ShapeBuilder4._buildRectangleWithBorderRadius(_getBarRectangle().left,
                _getBarRectangle().top, _getBarRectangle().width, _getBarRectangle().height, borderRadius);
            IPointData points;
            if (roundedRectangle != null)
            {
                points = BorderRadiusHelper._createPtsFromBorderRadiusRect(_getBarRectangle().left, _getBarRectangle().top,
                    _getBarRectangle().width, _getBarRectangle().height, borderRadius, 3.0);
            }
            else
            {
                points = ChartGeometryHelper.SampleRectangleOutline(_getBarRectangle(), 3.0);
            }

            _setXs(points._xs);
            _setYs(points._ys);
        }

        /// <summary>
        /// Computes the bar rectangle from the domain extent of the point. If any of the four
        /// scaled coordinates is null or NaN, the bar becomes invisible and is not added to the
        /// plot's visual views.
        /// </summary>
        protected override void ResetLayoutData(IChartRenderer renderer, IRenderContext context)
        {
            base.ResetLayoutData(renderer, context);
            var groupView = GetCartesianGroupView();
            var xDomain = _getXDomainValues(null);
            var yDomain = _getYDomainValues();
            IAxisView xAxis = groupView._xAxisView();
            var yAxis = groupView._yAxisView();
            var x1 = xAxis._scaleModel._value(xDomain.Minimum);
            var x2 = xAxis._scaleModel._value(xDomain.Maximum);
            var y2 = yAxis._scaleModel._value(yDomain.Maximum);
            var y1 = yAxis._scaleModel._value(yDomain.Minimum);
            if (x1 != null && x2 != null && y1 != null && y2 != null && NumberUtil.isNaN(x1) == false &&
                NumberUtil.isNaN(x2) == false && NumberUtil.isNaN(y1) == false && NumberUtil.isNaN(y2) == false)
            {
                // The x position is set to the domain midpoint: a minimum of 2 and a maximum of 4
                // give 3.
                if (xDomain.Minimum.HasValue && xDomain.Maximum.HasValue)
                {
                    var xMin = HashHelper._toNonNullNumber(xDomain.Minimum, 0);
                    var xMax = HashHelper._toNonNullNumber(xDomain.Maximum, 0);
                    _setXPos(xMin + (xMax - xMin) / 2);
                }

                // Min and max are used because a scale can map the domain minimum to a larger
                // pixel value, for example on a reversed or vertical axis.
                var xStart = MathHelper.min(new double?[] {x1, x2});
                var xEnd = MathHelper.max(new double?[] {x1, x2});
                var yStart = MathHelper.min(new double?[] {y1, y2});
                var yEnd = MathHelper.max(new double?[] {y1, y2});
                var xSize = xEnd - xStart;
                // The x extent is kept at least 1 pixel wide, so a point whose domain range is
                // zero still gets a visible thickness.
                if (xSize < 1)
                {
                    xSize = 1;
                }

                var ySize = yEnd - yStart;
                // With swapped axes the y span becomes the horizontal extent and the x span the
                // vertical one.
                var rectangle = _getSwapAxes()
                    ? GeometryFactory.buildRectangle(yStart, xStart, ySize, xSize)
                    : GeometryFactory.buildRectangle(xStart, yStart, xSize, ySize);
                // When the y domain has one value and spans less than a pixel, the bar layout
                // decides the final rectangle.
                if (yDomain.Maximum == yDomain.Minimum)
                {
                    if (yDomain.Minimum.HasValue && ySize < 1)
                    {
                        rectangle = _barLayout.layout(rectangle, _getSwapAxes());
                    }
                }

                // The x shift is the offset times the bar's x size: an offset of 0.5 with an xSize
                // of 40 shifts the bar 20 pixels. The y shift is applied unscaled, and the two
                // shifts trade places when axes are swapped.
                var xShift = ComputeXOffset(groupView, xSize);
                var yShift = ComputeYOffset(groupView);
                rectangle.offset(_getSwapAxes() ? yShift : xShift, _getSwapAxes() ? xShift : yShift);
                _visible = true;
                // A copy is stored, and this becomes the geometry every other method reads.
                _barRectangle = rectangle.clone();
                // Only laid-out bars are registered with the plot view's visual views.
                groupView._getCartesianPlotView()._visualViews.Add(this);
            }
            else
            {
                _visible = false;
            }

            // Runs in both branches, so adorners match either the new rectangle or the hidden
            // state.
            ResetAdornerLocations();
        }

        protected override IGraphicsShape CreateBackgroundShape()
        {
            return BarBackgroundLayout._defaultPolicy._layoutBackground(this);
        }

        public override AttachmentAgentRegistry _getAttachmentAgentManager()
        {
            return new AttachmentAgentRegistry(new AttachmentAgent[] {new AutoDirRectAttachment(this)});
        }

        public override ILabelView _createDataLabelView(DataLabelModel model)
        {
            var dataLabel = _dataLabel();
            if (dataLabel != null)
            {
                return new RangePointLabel<BarItem, DataLabelModel>(this, dataLabel, model);
            }

            return null;
        }

        /// <summary>
        /// Layout options, bounds and outline are all clones, so callers cannot change the live
        /// rectangle through them.
        /// </summary>
        protected override IRectangle CreateLayoutOptions()
        {
            return _getBarRectangle().clone();
        }

        public override IRectangle _getBoundingRectangle()
        {
            return _getBarRectangle().clone();
        }

        public override IRectangle _getOutlineRectangle()
        {
            return _getBarRectangle().clone();
        }

        /// <summary>
        /// The hit shape is an unrotated rectangle centred on the bar.
        /// </summary>
        public override IShape _shape()
        {
            return new RotatedRectangle(_getBarRectangle().center.x, _getBarRectangle().center.y, _getBarRectangle().width,
                _getBarRectangle().height, 0);
        }

        /// <summary>
        /// Returns the four corners clockwise from the top-left. A zero or negative width or height
        /// is widened to 2, so a flat bar still has distinct corners.
        /// </summary>
        protected override List<IPoint2> CreateAdornerLocations()
        {
            var locations = new List<IPoint2>();
            var rectangle = _getBarRectangle().clone();
            if (rectangle.width <= 0)
            {
                rectangle.width = 2;
            }

            if (rectangle.height <= 0)
            {
                rectangle.height = 2;
            }

            locations.Add(GeometryFactory.buildPoint(rectangle.left, rectangle.top));
            locations.Add(GeometryFactory.buildPoint(rectangle.right, rectangle.top));
            locations.Add(GeometryFactory.buildPoint(rectangle.right, rectangle.bottom));
            locations.Add(GeometryFactory.buildPoint(rectangle.left, rectangle.bottom));
            return locations;
        }

        /// <summary>
        /// A bar whose value lies outside the axes range is hidden when its rectangle does not meet
        /// the plot area. That area comes from the y axis if it is a label axis, else the x axis,
        /// else the plot view's rectangle.
        /// </summary>
        public override bool _isVisible()
        {
            if (valueIsOutOfAxesRange)
            {
                var barRectangle = _getBarRectangle();
                IRectangle plotRectangle = null;
                var groupView = GetCartesianGroupView();
                var xAxis = groupView._xAxisView();
                var yAxis = groupView._yAxisView();
                if (yAxis != null && yAxis is ILabelAxisView)
                {
                    plotRectangle = ((ILabelAxisView) yAxis)._plotRect();
                }
                else if (xAxis != null && xAxis is ILabelAxisView)
                {
                    plotRectangle = ((ILabelAxisView) xAxis)._plotRect();
                }
                else
                {
                    plotRectangle = GetCartesianPlotView()._rectangle();
                }

                if (barRectangle.intersectsWith(plotRectangle) == false)
                {
                    return false;
                }
            }

            return base._isVisible();
        }

        /// <summary>
        /// The per-bar xOffset takes precedence over the group's offset; a null or NaN result
        /// becomes 0 before it is scaled by size.
        /// </summary>
        private double ComputeXOffset(CartesianGroupView groupView, double size)
        {
            double? offset = xOffset == null ? groupView._getXOffset() : xOffset;
            if (offset == null || NumberUtil.isNaN(offset))
            {
                offset = 0.0;
            }

            return offset.Value * size;
        }

        /// <summary>
        /// Same fallback as ComputeXOffset, but the offset is returned unscaled.
        /// </summary>
        private double ComputeYOffset(CartesianGroupView groupView)
        {
            double? offset = yOffset == null ? groupView._getYOffset() : yOffset;
            if (offset == null || NumberUtil.isNaN(offset))
            {
                offset = 0.0;
            }

            return offset.Value;
        }

        /// <summary>
        /// Hit testing uses the current rectangle, so a bar part-way through an animation is tested
        /// at its animated size.
        /// </summary>
        public override bool _contains(double x, double y)
        {
            var point = GeometryFactory.buildPoint(x, y);
            return _getBarRectangle().contains(point);
        }
    }
}
