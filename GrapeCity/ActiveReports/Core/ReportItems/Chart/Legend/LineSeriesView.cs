/*
 * Builds and draws a line series for a Cartesian or non-Cartesian chart. LayoutCore splits the
 * viewport point views into connected runs and turns each run into a stroke run builder whose
 * curves follow the line aspect, storing them in _curveSegments. Drawing, shape listing, hit
 * testing, segment lookup and traversal all walk that stored list, so they reflect only the most
 * recent layout; before the first layout it is empty. The stroke colour comes from the palette,
 * series colour, gradient and colour policy in turn, and each fragment then layers point,
 * selection and hover styles while it is drawn. The view is the sole member of its own drawable
 * collection, which is flushed when content renders and returned for line colour policy queries.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// ValueType ties the view to a series definition, and SeriesViewType must be a Cartesian group
    /// view that also provides that definition; the group view supplies scale values, centre points
    /// and axis conversion used throughout.
    /// </summary>
    internal class LineSeriesView<ValueType, SeriesViewType> :
        CartesianSeriesView2<ValueType, SeriesViewType, IChartPointView>,
        ICartesianSeriesView,
        ISeriesView,
        IView,
        IInterfaceQueryable,
        IRenderable,
        IHitTestable,
        IChartElement3,
        IChartElement2,
        ICoordinateSystemLayout,
        IHoverable,
        ISelectionView,
        IIdentifiableView,
        IConditionalFormattingTarget,
        IRuleActionSetter,
        IAnnotatable,
        IAnnotationTarget,
        IAnnotationHost,
        ISelectableView,
        ISwapAxesProvider,
        IAxisModeProvider,
        ILineSeriesView,
        ICurveSeriesShape,
        ISeriesShape,
        IDrawable,
        IHitTestable3,
        ILineSeriesOptions,
        IStyleColorHolder,
        IRelatedTooltipProvider,
        ITooltipModel
        where ValueType : SeriesDefinition
        where SeriesViewType : CartesianGroupView, IDefinitionProvider<ValueType>
    {
        /// <summary>
        /// Holds this view as its only drawable; RenderContent flushes it and queryInterface hands
        /// it out for ILineColorPolicyState.
        /// </summary>
        private readonly DrawableCollection _drawables;
        /// <summary>
        /// Explicit line aspect; null means no explicit value, so the getter falls back to the
        /// definition's plot config on every read.
        /// </summary>
        private LineAspect? _lineAspect;
        /// <summary>
        /// Connected runs produced by the latest LayoutCore, one per branch returned by
        /// _splitCartesianPointViews; the whole list is replaced on each layout.
        /// </summary>
        private List<IRunBuilder> _curveSegments;
        /// <summary>
        /// Shared by every StrokeRunBuilder, so each run creates its curves through
        /// lineSeriesCurveSegmentShapeBuilder, which reads lineAspect at build time.
        /// </summary>
        private ItemFactory<IChartPointView, PointStyleOption> _curveFactory;

        /// <summary>
        /// Gets or sets the line aspect of the <see cref="LineSeriesView{ValueType, SeriesViewType}"/>.
        /// </summary>
        public LineAspect lineAspect
        {
            get
            {
                // Until a valid lineAspect option arrives or the property is assigned, this
                // returns the definition's plot config value.
                if (!this._lineAspect.HasValue)
                    return this._getDefinition()._plotConfigOption.lineAspect;


                return this._lineAspect.Value;
            }
            set
            {
                // The setter takes a non-nullable value, so once assigned, the explicit aspect
                // cannot be cleared back to the definition default through this property.
                this._lineAspect = value;
            }
        }

        public LineSeriesView(SeriesViewType owner, SeriesData data) : base(owner, data)
        {
            this._lineAspect = null;
            // Passing this registers the view itself as an IDrawable in the collection that
            // RenderContent later flushes.
            this._drawables = new DrawableCollection(new IDrawable[] { this });
            this._curveSegments = new List<IRunBuilder>();
            // The factory keeps a delegate rather than a built shape, so changing lineAspect after
            // construction still affects curves built in later layouts.
            this._curveFactory = new ItemFactory<IChartPointView, PointStyleOption>(this.lineSeriesCurveSegmentShapeBuilder);
        }

        /// <summary>
        /// Sets the specified chart option of the current object.
        /// </summary>
        /// <param name="name">Name of chart option.</param>
        /// <param name="value">Value of chart option.</param>
        protected override void ApplyPropertyValue(string name, object value)
        {
            switch (name)
            {
                case chartOptionNames._lineAspect:
                    // A value that does not convert to LineAspect yields null and is ignored,
                    // leaving the current aspect, explicit or default, unchanged.
                    var lineAspect = EnumHelper._toEnumValueOrNull(value, typeof(LineAspect));
                    if (lineAspect != null)
                        this.lineAspect = EnumHelper._enumValueToEnum<LineAspect>(lineAspect.Value, typeof(LineAspect));
                    break;
                // Every other option name goes to the base class, so the shared Cartesian options
                // keep working.
                default:
                    {
                        base.ApplyPropertyValue(name, value);
                        break;
                    }
            }
        }

        /// <summary>
        /// Queries the interface by a specified string.
        /// </summary>
        /// <param name="pluginCapability">A specified string.</param>
        /// <returns>The queried object.</returns>
        public override IInterfaceQueryable queryInterface(string pluginCapability)
        {
            switch (pluginCapability)
            {
                // Line colour policy lookups get the drawable collection rather than this view.
                case nameof(ILineColorPolicyState):
                    return this._drawables;
            }
            return base.queryInterface(pluginCapability);
        }

        /// <summary>
        /// Draws the line chart.
        /// </summary>
        /// <param name="canvas">Canvas object.</param>
        /// <param name="clip">Clipping area object.</param>
        public void Draw(IChartRenderer canvas, IRenderContext clip)
        {
            // Nothing is recomputed here; drawing reuses the runs from the last LayoutCore.
            this._drawSeriesShape(canvas, clip);
        }

        /// <summary>
        /// Determines whether the point(s) of this chart are visible or not.
        /// </summary>
        /// <returns>boolean value.</returns>
        public bool _cutOff()
        {
            // Always false, so this view never reports its points as cut off.
            return false;
        }

        /// <summary>
        /// Calculates and returns <see cref="IShape"/> list for chart.
        /// </summary>
        /// <returns>List of <see cref="IShape"/> object.</returns>
        public override List<IShape> _shapes()
        {
            // Each curve fragment of each run becomes one PolylineShape built from the fragment's
            // points and stroke width; with no runs the list is empty.
            var shapes = new List<IShape>();
            for (var segmentIndex = 0; segmentIndex < this._curveSegments.Count; segmentIndex++)
            {
                // The cast assumes each stored run implements IRunBuilderLegacy, as the runs from
                // _createCurveSegments are cast this way everywhere in this class.
                var curveSegment = (IRunBuilderLegacy)this._curveSegments[segmentIndex];
                curveSegment._traverseCurveSegment<ITrackerHitItem>(delegate (IPointLayoutB shape, double offset, ITrackerHitItem traverseContext)
                {
                    var strokeWidth = shape._getStyle().strokeWidth;
                    // Fragments come from lineSeriesCurveSegmentShapeBuilder, whose return type is
                    // PointStyleOption, so this as-cast matches them.
                    var pointList = (shape as PointStyleOption)._getPoints();
                    ArrayExtensions.Append(shapes, new IShape[] { new PolylineShape(pointList, strokeWidth) });
                }, null);
            }
            return shapes;
        }

        protected override IChartPointView CreatePointView(ICartesianSeriesView seriesView, CartesianPointData pointData)
        {
            // Axis mode picks the point view class: Cartesian gets LineStepStyledView, Radial gets
            // LineSeriesStyledView, and any other mode gets LinePointStyledView; each receives the
            // series' current point view count as its third argument.
            var axisMode = this._getAxisMode();
            if (axisMode == AxisMode.Cartesian)
                return new LineStepStyledView(seriesView, pointData, seriesView._getCartesianPointViews().Count);
            if (axisMode == AxisMode.Radial)
                return new LineSeriesStyledView(seriesView, pointData, seriesView._getCartesianPointViews().Count);
            return new LinePointStyledView(seriesView, pointData, seriesView._getCartesianPointViews().Count);
        }

        protected override void LayoutCore(IChartRenderer canvas, IRectangle rectangle, IRenderContext clip)
        {
            // The base layout runs first, so point views have their positions and filter state
            // before runs are built from the viewport points.
            base.LayoutCore(canvas, rectangle, clip);
            var points = ArrayExtensions.asArray<IChartPointView>(this._viewportPointViews());
            // Assigning a new list drops the previous layout's runs, so drawing and hit testing
            // never mix old and new segments.
            this._curveSegments = this._createCurveSegments(points);
        }

        protected override void OnApplySeriesStyle(IStyle2 style)
        {
            var groupView = this._owner;
            var definition = this._getDefinition();
            // The stroke is layered from palette default, series colour, gradient and colour
            // policy, with each later non-null source overriding the earlier one.
            var defaultColor = definition._getPaletteColorProvider()._defaultColor();
            if (defaultColor != null)
                style.stroke = defaultColor;

            var seriesColor = this._getSeriesColor();
            if (seriesColor != null)
                style.stroke = seriesColor;

            if (this._getGradientColorScale() != null)
            {
                // The extremes start from fixed seed values and widen over the upper Y values of
                // non-null point views; missing or NaN upper Y values are skipped.
                var maxY = EmbeddedArrays.GetDouble(55);
                var minY = EmbeddedArrays.GetDouble(31);
                foreach (var pointView in this.GetPointViews())
                {
                    if (pointView == null)
                        continue;
                    var yValue = groupView._getYScaleValue(pointView);
                    if (yValue.upperY.HasValue && !NumberUtil.isNaN(yValue.upperY))
                    {
                        if (yValue.upperY > maxY)
                            maxY = yValue.upperY.Value;
                        if (yValue.upperY < minY)
                            minY = yValue.upperY.Value;
                    }
                }
                // The gradient's colour stops come from the colour scale over minY to maxY, so the
                // line colours follow the Y range observed across the points.
                style.stroke = LinearGradient._fromDegree(EmbeddedArrays.GetDouble(18), this._getGradientColorScale()._calculateColorStopsOfRange(minY, maxY));
            }

            var plotView = this._getPlotView();
            // A colour policy is looked up from the plot's plugin configuration; when none is
            // found, the earlier stroke stays.
            var colorBuilder = PlotColorPolicyRegistry._defaultBuilders()._plotColorPolicy(plotView, plotView._getPlotDefinition()._plotConfigOption.plugins, plotView._getPlotDefinition()._pluginCollection);
            if (colorBuilder == null)
                return;
            var policyColor = colorBuilder._buildColor(this);
            if (policyColor != null)
                style.stroke = policyColor;
        }

        protected override void RenderContent(IChartRenderer canvas, IRenderContext clip)
        {
            // The flush is wrapped in a transform scope, so transform or style changes made while
            // drawing do not carry over to later content.
            canvas.beginTransform();
            this._drawables._flush(canvas, clip);
            canvas.restoreTransform();
        }

        /// <summary>
        /// Hits test area for show the tooltip.
        /// </summary>
        /// <param name="location">Tooltips is displayed, when in this location are points or area of chart.</param>
        /// <param name="zLevel">Z-level of chart .</param>
        /// <param name="predicate">Special context parameter for this display tooltip.(ex. style option .etc..)</param>
        /// <returns>Hit test result.</returns>
        public override IHitTestResult _hitTest(IPoint2 location, int zLevel, IPredicate<IHitTestResult> predicate)
        {
            // Only this view's z level is answered; any other level returns null without trying
            // the base hit test.
            if (this._zLevel != zLevel)
            {
                return null;
            }

            var rectangle = this._rectangle();
            // A series-level hit needs the location inside the view rectangle and on a curve
            // fragment; otherwise the base hit test decides.
            if (rectangle != null && rectangle.contains(location) && this._contains(location.x, location.y))
            {
                IHitTestResult dpItem = new ChartPointElement(location, this, this, ElementType.SeriesGraphic, null);
                // A predicate that rejects the series element makes the result null; the base hit
                // test is not tried in that case.
                if (predicate != null && !predicate.predicate(dpItem))
                {
                    return null;
                }
                return dpItem;
            }
            return base._hitTest(location, zLevel, predicate);
        }

        /// <summary>
        /// Splits point views into runs of connected points. Points with no X scale value, or
        /// filtered to the right, are dropped. A new run starts after any point that
        /// _getConnectedStatus reports as not connected to the following point. Example: for A, B,
        /// C, D where B to C is not connected, the result is [[A, B], [C, D]].
        /// </summary>
        private List<List<IChartPointView>> _splitCartesianPointViews(List<IChartPointView> cartesianPointViews)
        {
            // Empty input returns no runs, which also keeps the closing-point step below from
            // reading index 0 of an empty list.
            if (cartesianPointViews.Count <= 0)
                return new List<List<IChartPointView>>();
            cartesianPointViews = ArrayExtensions.slice(cartesianPointViews);
            // For a non-Cartesian, categorical, unstacked series that cannot append point views,
            // the first point is repeated at the end so the line closes back on its start.
            if (this.checkIsCategoricalPointView())
                ArrayExtensions.Append(cartesianPointViews, new[] { ArrayExtensions.Get(cartesianPointViews, 0) });

            var cartesianPointViewLists = new List<List<IChartPointView>>();
            var viewCount = cartesianPointViews.Count;
            var pointViewIndex = 0;
            var branchIndex = 0;
            for (pointViewIndex = 0; pointViewIndex < viewCount; pointViewIndex++)
            {
                var cartesianPointView = cartesianPointViews[pointViewIndex];
                var xValue = this._getCartesianGroupView()._getXScaleValue(cartesianPointView);
                if (xValue != null
                    && cartesianPointView._dataScaleFilteredType != _DataScaleFilteredType.RIGHT)
                {
                    // A run list is created only when its first kept point arrives, so a break
                    // followed only by dropped points adds no empty run.
                    if (cartesianPointViewLists.Count == branchIndex)
                        cartesianPointViewLists.Add(new List<IChartPointView> { });

                    var oldCartesianPointsList = cartesianPointViewLists[branchIndex];
                    oldCartesianPointsList.Add(cartesianPointView);

                    // The last point has no successor, so it never opens a new branch.
                    if (pointViewIndex < viewCount - 1)
                    {
                        var nextCartesianPointView = cartesianPointViews[pointViewIndex + 1];
                        if (!this._getConnectedStatus(cartesianPointView, nextCartesianPointView))
                        {
                            branchIndex++;
                        }
                    }
                }
            }
            return cartesianPointViewLists;
        }

        private bool checkIsCategoricalPointView()
        {
            // True only when the axis mode is not Cartesian, the X encoding is a filtered
            // definition, the plot is not stacked and _canAppendPointView is false.
            var plotView = this._owner._getCartesianPlotView();
            var axisMode = this._getAxisMode();
            var isCategoricalComponentAxis = this.checkIsCategoricalComponentAxis();
            if ((axisMode != AxisMode.Cartesian) && isCategoricalComponentAxis
                     && ((plotView._isStack() == false) && (!this._canAppendPointView())))
            {
                return true;
            }
            return false;
        }

        private bool checkIsCategoricalComponentAxis()
        {

            // The X encoding counts as categorical here when its definition implements
            // IFilteredDefinition.
            return this._getCartesianGroupView()._getCartesianGroupDataModel()._xEncodingDefinition() is IFilteredDefinition;
        }

        public ITooltipModel queryRelatedTooltipViewModel(double x, double y)
        {
            // The series itself becomes the tooltip model only when (x, y) lies on one of its
            // curve fragments.
            if (this.contains(GeometryFactory.buildPoint(x, y)))
                return this;
            return null;
        }

        public bool contains(IPoint2 point)
        {
            return this._contains(point.x, point.y);

        }

        public ITextContents _tooltipContent()
        {
            // The series provides no tooltip text of its own, so null is returned.
            return null;

        }

        /// <summary>
        /// Find the segment that contains the given mouse position.
        /// </summary>
        /// <param name="position">Mouse position</param>
        /// <returns>Segment information</returns>
        public IPointLinkedView _findSegment(IPoint2 position)
        {
            // Running count of point positions covered by earlier fragments; it maps a
            // fragment-local hit to an index into the viewport point views.
            var segmentsLength = 0.0;
            // Fragments from every run are flattened in order, so their positions line up with the
            // viewport point list.
            var views = new List<PointStyleOption>();
            for (var index = 0; index < this._curveSegments.Count; index++)
            {
                ((IRunBuilderLegacy)this._curveSegments[index])._traverseCurveSegment<ITrackerHitItem>(delegate (IPointLayoutB curveSegment, double offsetX, ITrackerHitItem traverseContext)
                {
                    ArrayExtensions.Append(views, new[] { curveSegment as PointStyleOption });
                }, null);
            }

            for (var index2 = 0; index2 < views.Count; index2++)
            {
                // _hittest gives a position within the fragment, which is compared against a fixed
                // no-hit value.
                var curveSegmentShape = views[index2]._hittest(position);
                if (curveSegmentShape != EmbeddedArrays.GetDouble(25))
                {
                    var pointViews = this._viewportPointViews();
                    var startCartesianPointView = ArrayExtensions.Get(pointViews, segmentsLength + curveSegmentShape);
                    // The modulo wraps the end index, so a hit on the closing segment links the
                    // last point back to the first. Example: with 5 viewport points and a hit at
                    // index 4, start is point 4 and end is point 0.
                    var endCartesianPointView = ArrayExtensions.Get(pointViews, (segmentsLength + curveSegmentShape + 1) % pointViews.Count);
                    return new PointLink(startCartesianPointView, endCartesianPointView);
                }
                // Each fragment advances the offset by its segment length, plus one when it is not
                // joined to the next fragment. Example: for unjoined fragments of lengths 2 and 3,
                // a hit at local index 1 in the second maps to 2 + 1 + 1 = 4.
                segmentsLength += views[index2]._getSegmentLength();
                if (index2 + 1 < views.Count && !this._connectTwoCurveSegment(views[index2], views[index2 + 1]))
                    ++segmentsLength;
            }
            return null;
        }

        /// <summary>
        /// Gets all the points of the series view.
        /// </summary>
        /// <returns>List of <see cref="IChartPointView"/></returns>
        public List<IChartPointView> _getSymbolCartesianPointViews()
        {
            // Symbols use every point view of the series, not only the viewport subset that curves
            // are built from.
            return this.GetPointViews();
        }

        /// <summary>
        /// Gets segment length of the <see cref="LineSeriesView{ValueType, SeriesViewType}" />.
        /// </summary>
        /// <returns>The length of the segment.</returns>
        public double _getSeriesSegmentLength()
        {
            // Counts runs, one per connected branch after layout, not points or drawn segments.
            return this._curveSegments.Count;
        }

        /// <summary>
        /// Traverses the series segment in difference condition or state.
        /// </summary>
        /// <typeparam name="TContext">TContext.</typeparam>
        /// <param name="iterator">Iterator object is used to access segments of chart object.</param>
        /// <param name="context">TContext type context object.</param>
        public void _traverseSeriesSegment<TContext>(SeriesSegmentIterator<IRunBuilder, TContext> iterator, TContext context) where TContext : IHitItem
        {
            // A non-null context whose cancel flag gets set stops the walk early; a null context
            // visits every run.
            for (int index = 0; index < this._curveSegments.Count; ++index)
            {
                iterator(this._curveSegments[index], index, context);
                if (context != null && context._cancel)
                    break;
            }
        }

        /// <summary>
        /// Traverses the curve of series segment in difference condition or state.
        /// </summary>
        /// <typeparam name="TContext">TContext.</typeparam>
        /// <param name="iterator">Iterator object is used to access segments of chart object.</param>
        /// <param name="context">TContext type context object.</param>
        public void _traverseCurveSegment<TContext>(CurveIterator<IPointLayoutB, TContext> iterator, TContext context) where TContext : IHitItem
        {
            // Wraps the caller's iterator so each fragment's local offset is shifted by the
            // lengths of the preceding runs, giving offsets across the whole series.
            CurveIterator<IPointLayoutB, TContext> shapeBuilder = delegate (IPointLayoutB shape, double shapeOffset, TContext context1)
            {
                iterator(shape, context._index + shapeOffset, context1);
            };

            // The running offset lives in the context and is reset at the start of each traversal,
            // so the context must not be null here.
            context._index = 0;
            foreach (var curveSegmentView in this._curveSegments)
            {
                ((IRunBuilderLegacy)curveSegmentView)._traverseCurveSegment<TContext>(shapeBuilder, context);
                // Example: with runs of curve length 3 and 2, the second run's fragments report
                // offsets starting at 3.
                context._index += curveSegmentView._getSeriesCurveSegmentLength();
                // Cancellation is checked between runs, after the running offset for the finished
                // run has been added.
                if (context._cancel)
                    break;
            }
        }

        /// <summary>
        /// Draws the curve shapes of the <see cref="LineSeriesView{ValueType, SeriesViewType}"/>.
        /// </summary>
        /// <param name="canvas">canvas object.</param>
        /// <param name="clip">Clipping area.</param>
        /// <param name="branchShapeFragments">curve segment shape fragments list.</param>
        public void _renderSeriesGraphicShape(IChartRenderer canvas, IRenderContext clip, List<IPointLayoutB> branchShapeFragments)
        {
            // Base styling is set once for all fragments: cleared, default style, series stroke
            // and default application; the fill is then set to none so lines are only stroked.
            canvas.beginTransform();
            StyleBuilder._clearStyle(canvas);
            StyleBuilder._applyStyle(canvas, this.GetDefaultStyle());
            this.OnApplySeriesStyle(canvas);
            this.ApplyDefaultStyle(canvas, clip);
            canvas.fill = ChartColor._none();
            foreach (var shape in branchShapeFragments)
            {
                // Fragments without any symbol point have no style source and are skipped
                // entirely.
                var dataPoint = this.getCartesianPointViewByShape(shape);
                if (dataPoint != null)
                {
                    // Each fragment gets its own transform scope, so its point, selection and
                    // hover styles do not carry over to the next fragment.
                    canvas.beginTransform();
                    var dataPointStyle = dataPoint._getDataPointStyleOption();
                    // The order matters: the point's line style comes first, then selection and
                    // hover line styles, then the data point style chain, with later steps
                    // overriding earlier ones.
                    ChartStyleConverter._applyLineStyleFromStyleOption(canvas, dataPointStyle);
                    this.renderLineSeriesGraphicShapeProcess(canvas, clip);
                    this.renderDataPointShapeProcess(canvas, clip, dataPointStyle);
                    shape._drawCurve(canvas, clip);
                    canvas.restoreTransform();
                }
            }
            canvas.restoreTransform();
        }

        private ISymbolPoint getCartesianPointViewByShape(IPointLayoutB renderShapeFragment)
        {
            // The last symbol point a fragment visits is the one whose style drives the fragment;
            // null means it visits none.
            var pointViews = new List<ISymbolPoint>();
            renderShapeFragment._traverseSymbolPoint<IHitItem>(delegate (ISymbolPoint pointView, double offset, IHitItem context)
            {
                ArrayExtensions.Append(pointViews, new[] { pointView });
            }, null);
            if (pointViews.Count > 0)
                return ArrayExtensions.Get(pointViews, pointViews.Count - 1);
            return null;
        }

        /// <summary>
        /// Collects the curve shapes of all segments and draws them.
        /// </summary>
        /// <param name="canvas">canvas object.</param>
        /// <param name="clip">Clipping area.</param>
        public void _drawSeriesShape(IChartRenderer canvas, IRenderContext clip)
        {
            // Fragments from all runs are gathered in order, so the series-level style setup in
            // _renderSeriesGraphicShape runs once per draw.
            var shapes = new List<IPointLayoutB>();
            for (var branchIndex = 0; branchIndex < this._curveSegments.Count; ++branchIndex)
            {
                var seriesSegment = (IRunBuilderLegacy)this._curveSegments[branchIndex];
                seriesSegment._traverseCurveSegment<IHitItem>(delegate (IPointLayoutB shape, double offset, IHitItem traverseContext)
                {
                    ArrayExtensions.Append(shapes, new[] { shape });
                }, null);
            }
            this._renderSeriesGraphicShape(canvas, clip, shapes);
        }

        /// <summary>
        /// Determines whether the <see cref="LineSeriesView{ValueType, SeriesViewType}" /> element contains the current mouse point.
        /// </summary>
        /// <param name="position">A specified mouse point.</param>
        /// <returns>boolean value.</returns>
        public bool _seriesShapeContains(IPoint2 position)
        {
            // The contained state doubles as the traversal context; setting cancel on the first
            // containing fragment stops later runs from being tested.
            var mousehit = new ContainedState();
            this._traverseCurveSegment<ITrackerHitItem>(delegate (IPointLayoutB curveSegment, double offset, ITrackerHitItem traverseContext)
            {
                // Cancel is cleared for each fragment, so only a containing fragment can stop the
                // traversal.
                traverseContext._cancel = false;
                if (curveSegment._contains(position.x, position.y))
                {
                    traverseContext._contained = true;
                    traverseContext._cancel = true;
                }
            }, mousehit);
            return mousehit._contained;
           
        }

        #region builder get

        private List<IRunBuilder> _createCurveSegments(List<IChartPointView> points)
        {
            // One StrokeRunBuilder per connected branch, all sharing _curveFactory and this view
            // as their series shape.
            var curveSegments = new List<IRunBuilder>();
            var pointViewLists = this._splitCartesianPointViews(points);

            foreach (var pointView in pointViewLists)
            {
                var newPointView = ArrayExtensions.asArray<IChartPointView>(pointView);
                var groupedPoints = new List<IChartPointView>();
                ArrayExtensions.forEach(newPointView, delegate (IChartPointView cartesianPointView)
                {
                    // Each point's coordinate is set from its X and upper Y scale values before
                    // the run is built; a missing or NaN upper Y sets a null coordinate.
                    var position = this.getBaseShapePointByYValue(cartesianPointView);
                    cartesianPointView._setCoordinateValue(position);
                    ArrayExtensions.Append(groupedPoints, new[] { cartesianPointView });
                });
                ArrayExtensions.Append(curveSegments, new IRunBuilder[] { new StrokeRunBuilder<ICurveSeriesShape, IChartPointView, PointStyleOption>(this, groupedPoints, this._curveFactory) });
            }
            return curveSegments;
        }

        /// <summary>
        /// Get the baseShape point by Y Value.
        /// </summary>
        /// <param name="cartesianPointView">The current <see cref="IChartPointView"/>.</param>
        /// <returns>baseShape point.</returns>
        private IPoint2 getBaseShapePointByYValue(IChartPointView cartesianPointView)
        {
            var cartesianGroupView = this._getCartesianGroupView();
            var xValue = cartesianGroupView._getXScaleValue(cartesianPointView);
            var yValue = cartesianGroupView._getYScaleValue(cartesianPointView);
            var upperY = yValue.upperY;
            // Only a present, non-NaN upper Y is converted through the group's data point axis
            // mapping; anything else returns null.
            if (upperY.HasValue && !NumberUtil.isNaN(yValue.upperY))
            {
                return cartesianGroupView._getDataPointAxisValue(xValue, yValue.upperY);
            }
            return null;
        }

        #endregion

        /// <summary>
        /// Returns a bool that indicates whether two curve segments meet at their end points.
        /// </summary>
        /// <param name="curveSegments1">The first segment.</param>
        /// <param name="curveSegments2">The second segment.</param>
        /// <returns>true: the segments are joined; false: they are not.</returns>
        private bool _connectTwoCurveSegment(IPathGeometry curveSegments1, IPathGeometry curveSegments2)
        {
            // Compares the first and last shape points of both curves. They count as joined if the
            // first curve's start equals the second's end, or the second's start equals the
            // first's end, using exact coordinate equality. Example: a first curve ending at (10,
            // 5) and a second starting at (10, 5) are joined. Any missing end point means not
            // joined.
            var point11 = curveSegments1._getShapePoint(0.0);
            var point21 = curveSegments1._getShapePoint(curveSegments1._getPointsLength() - 1.0);
            var point12 = curveSegments2._getShapePoint(0.0);
            var point22 = curveSegments2._getShapePoint(curveSegments2._getPointsLength() - 1.0);

            if (point11 == null || point21 == null || point12 == null || point22 == null)
            {
                return false;
            }
            else if ((point11.x == point22.x && point11.y == point22.y)
                || (point12.x == point21.x && point12.y == point21.y))
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Determines whether the chart is contain the point.
        /// </summary>
        /// <param name="x">x coordinate value for specified point location .</param>
        /// <param name="y">y coordinate value for specified point location .</param>
        /// <returns>Boolean value.</returns>
        public bool _contains(double x, double y)
        {
            var intersectionPt = GeometryFactory.buildPoint(x, y);
            return this._seriesShapeContains(intersectionPt);
        }

        /// <summary>
        /// Returns the curve for the current line aspect.
        /// </summary>
        /// <param name="graphic">Run builder of the segment.</param>
        /// <param name="points">Points of the segment.</param>
        /// <param name="style">Style of the segment.</param>
        /// <returns>The curve object.</returns>
        private PointStyleOption lineSeriesCurveSegmentShapeBuilder(IRunBuilderLegacy graphic, List<IChartPointView> points, IStyle2 style)
        {
            // Default, Spline and Cardinal map to fixed curve classes in every axis mode; any
            // other aspect becomes an AspectCurve in Cartesian mode, or a TensionAspectCurve built
            // around the group centre otherwise.
            var lineAspect = this.lineAspect;
            switch (lineAspect)
            {
                case LineAspect.Default:
                    return new PolylineCurve<IChartPointView>(graphic, points, style);

                case LineAspect.Spline:
                    return new NaturalSplineCurve<IChartPointView>(graphic, points, style);

                case LineAspect.Cardinal:
                    return new CardinalSplineCurve<IChartPointView>(graphic, points, style);
            }
            var axisMode = this._getAxisMode();
            var swapAxes = this._getSwapAxes();
            if (axisMode == AxisMode.Cartesian)
                return new AspectCurve<IChartPointView>(graphic, points, style, lineAspect, swapAxes);
            // Non-Cartesian aspect curves are shaped relative to the group view's centre, which is
            // passed to TensionAspectCurve.
            var x_cx = this._getCartesianGroupView().CenterX();
            var y_cy = this._getCartesianGroupView().CenterY();
            return new TensionAspectCurve<IChartPointView>(graphic, points, style, lineAspect, swapAxes, x_cx, y_cy);
        }

        private void renderLineSeriesGraphicShapeProcess(IStyle2 canvas, IRenderContext clip)
        {
            // Selection styles apply only while some selection exists. Selected views layer the
            // global, plot, valid series and optional API selected styles, and unselected views
            // layer the matching unselected styles.
            if (this.HasSelection())
            {
                if (this._isSelected())
                {
                    ChartStyleConverter._applyLineStyleFromStyleOption(canvas, this._getDefinition()._getDvConfigOption().selectedStyle);
                    ChartStyleConverter._applyLineStyleFromStyleOption(canvas, this._getDefinition()._plotConfigOption.selectedStyle);
                    ChartStyleConverter._applyLineStyleFromStyleOption(canvas, this.GetValidSelectedStyle());
                    if (clip.apiSelectedStyle != null)
                        ChartStyleConverter._applyLineStyleFromStyleOption(canvas, clip.apiSelectedStyle);
                }
                else
                {
                    ChartStyleConverter._applyLineStyleFromStyleOption(canvas, this._getDefinition()._getDvConfigOption().unselectedStyle);
                    ChartStyleConverter._applyLineStyleFromStyleOption(canvas, this._getDefinition()._plotConfigOption.unselectedStyle);
                    ChartStyleConverter._applyLineStyleFromStyleOption(canvas, this.GetValidUnselectedStyle());
                }
            }


            // Hover is applied after selection, so the hover line style overrides selected or
            // unselected styling.
            if (this._isHover())
            {
                ChartStyleConverter._applyLineStyleFromStyleOption(canvas, this._getDefinition()._plotConfigOption.hoverStyle);
            }
        }

        private void renderDataPointShapeProcess(IStyle2 canvas, IRenderContext clip, IMarkerStyle dataPointStyle)
        {
            // Data point line options layer from plot style to series style, internal series style
            // and then the point's own style, so more specific settings override broader ones.
            ChartStyleConverter._applyDataPointLineStyleOption(canvas, this._getDefinition()._plotConfigOption.style);
            ChartStyleConverter._applyDataPointLineStyleOption(canvas, this._getSeriesStyleOption());
            ChartStyleConverter._applyDataPointLineStyleOption(canvas, this._getInternalSeriesStyleOption());
            ChartStyleConverter._applyDataPointLineStyleOption(canvas, dataPointStyle);

            // Selection and then hover styles are layered on top of the point style chain, in the
            // same order as the line style step.
            if (this.HasSelection())
            {
                if (this._isSelected())
                {
                    ChartStyleConverter._applyDataPointLineStyleOption(canvas, this._getDefinition()._getDvConfigOption().selectedStyle);
                    ChartStyleConverter._applyDataPointLineStyleOption(canvas, this._getDefinition()._plotConfigOption.selectedStyle);
                    ChartStyleConverter._applyDataPointLineStyleOption(canvas, this.GetValidSelectedStyle());
                    ChartStyleConverter._applyDataPointLineStyleOption(canvas, clip.apiSelectedStyle);
                }
                else
                {
                    ChartStyleConverter._applyDataPointLineStyleOption(canvas, this._getDefinition()._getDvConfigOption().unselectedStyle);
                    ChartStyleConverter._applyDataPointLineStyleOption(canvas, this._getDefinition()._plotConfigOption.unselectedStyle);
                    ChartStyleConverter._applyDataPointLineStyleOption(canvas, this.GetValidUnselectedStyle());
                }
            }

            if (this._isHover())
            {
                ChartStyleConverter._applyDataPointLineStyleOption(canvas, this._getDefinition()._plotConfigOption.hoverStyle);
            }
        }
    }
}
