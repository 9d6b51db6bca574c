/*
 * Contracts for several plot families: stock (OHLC and candlestick), hierarchical (sunburst and
 * tree map), parallel and rank flow, flat and radial Sankey, and waterfall. Each family splits
 * into encoding definitions naming data fields, data models of points or series, views that
 * measure, lay out and render, and shape or state objects holding geometry. Links run both ways:
 * data and views return their plot (RootPointData.GetPlot, DataSeries2._getParallelPlot,
 * _getSankeyPlotView), and plot views return their definitions. Read-only shape views hand out
 * IReadOnlyPoint, while the matching cache types pair getters and setters over IPoint2. Traversals
 * take a Handler2 or bgh callback and a generic context.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.DataVisualization.Options;
    using System;
    using System.Collections.Generic;

    /// <summary>
    /// One typed field definition per price component, so an OHLC encoding binds four data fields;
    /// TransactionDefinition below binds a single one.
    /// </summary>
    internal interface OhlcDefinition : IFilterableEncoding, IIdentifiedEncoding, EncodingDefinition
    {
        ITypedDataFieldDefinition<DataField> _highFieldDefinition { get; }
        ITypedDataFieldDefinition<DataField> _lowFieldDefinition { get; }
        ITypedDataFieldDefinition<DataField> _openFieldDefinition { get; }
        ITypedDataFieldDefinition<DataField> _closeFieldDefinition { get; }
    }

    internal interface TransactionDefinition : IFilterableEncoding, IIdentifiedEncoding, EncodingDefinition
    {
        ITypedDataFieldDefinition<DataField> _transactionDataFieldDefinition { get; }
    }

    /// <summary>
    /// Holds the four prices as double?, so any of them may be null; value is typed as the
    /// interface itself.
    /// </summary>
    internal interface IStockValue : IStringifiable, IInterfaceQueryable
    {
        IStockValue value { get; }
        double? high { get; }
        double? low { get; }
        double? open { get; }
        double? close { get; }
    }

    /// <summary>
    /// Adds one query to a Cartesian plot view: the stock shape width as a percentage, returned as
    /// a non-nullable double.
    /// </summary>
    internal interface ICalloutPresenter :
        CartesianPlotView3, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable,
        IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView,
        IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost,
        IDataCollection, ISwapAxesProvider, IAxisModeProvider
    {
        double _getStockShapeWidthPercentage();
    }

    /// <summary>
    /// A stock point view: _getStockValuePointDataModel reaches the ICandlestickPoint behind it,
    /// and the four prices are repeated as double?, so a missing price may be null. _isAlternate
    /// returns a per-point flag.
    /// </summary>
    internal interface CandleData :
        IPointView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable,
        IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView,
        IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor,
        ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable,
        IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider,
        IBoundable, IBoundingRectangleProvider, IEvaluationContext, ITokenValueProvider,
        IIdentifierResolver, ITemplateFormatter, ISwapAxesProvider, IAxisModeProvider
    {
        ICandlestickPoint _getStockValuePointDataModel();
        bool _isAlternate();
        double? high { get; }
        double? low { get; }
        double? open { get; }
        double? close { get; }
    }

    /// <summary>
    /// Read-only geometry of one candle: two line segments, each given as a start and end point,
    /// plus a middle rectangle; CandleShape below holds the same parts with setters.
    /// </summary>
    internal interface ICandleShapeView : IShapeDrawer, IStyleProvider
    {
        IReadOnlyPoint _getTopStart();
        IReadOnlyPoint _getTopEnd();
        IReadOnlyPoint _getBottomStart();
        IReadOnlyPoint _getBottomEnd();
        IReadOnlyRectangle _getMiddleRect();
    }

    /// <summary>
    /// Mutable counterpart of ICandleShapeView: each part has a getter and setter pair over IPoint2
    /// or IRectangle, and the type also takes the point array cache and animation cache roles.
    /// </summary>
    internal interface CandleShape : IChartElement, IPointArrayCache, IAnimationCache, IEqualityChecker<IAnimationCache>
    {
        IPoint2 _getTopLineStart();
        void _setTopLineStart(IPoint2 value);
        IPoint2 _getTopLineEnd();
        void _setTopLineEnd(IPoint2 value);
        IPoint2 _getBottomLineStart();
        void _setBottomLineStart(IPoint2 value);
        IPoint2 _getBottomLineEnd();
        void _setBottomLineEnd(IPoint2 value);
        IRectangle _getRectangle();
        void _setRectangle(IRectangle value);
    }

    /// <summary>
    /// Read-only geometry of one OHLC mark: three segments (high-low, open and close), each a start
    /// and end point, six points in all.
    /// </summary>
    internal interface IOhlcShapeView : IShapeDrawer, IStyleProvider
    {
        IReadOnlyPoint _getHighLowStart();
        IReadOnlyPoint _getHighLowEnd();
        IReadOnlyPoint _getOpenStart();
        IReadOnlyPoint _getOpenEnd();
        IReadOnlyPoint _getCloseStart();
        IReadOnlyPoint _getCloseEnd();
    }

    /// <summary>
    /// Settable form of the same six points, each as a getter and setter pair over IPoint2.
    /// </summary>
    internal interface IHighLowPoints : IChartElement, IPointArrayCache, IAnimationCache, IEqualityChecker<IAnimationCache>
    {
        IPoint2 _getHighLowStart();
        void _setHighLowStart(IPoint2 value);
        IPoint2 _getHighLowEnd();
        void _setHighLowEnd(IPoint2 value);
        IPoint2 _getOpenStart();
        void _setOpenStart(IPoint2 value);
        IPoint2 _getOpenEnd();
        void _setOpenEnd(IPoint2 value);
        IPoint2 _getCloseStart();
        void _setCloseStart(IPoint2 value);
        IPoint2 _getCloseEnd();
        void _setCloseEnd(IPoint2 value);
    }

    /// <summary>
    /// Exposes the detail and value encoding lists plus one getter for each kind; the lists have no
    /// setters here, unlike IHierarchicalEncodingSettings.
    /// </summary>
    internal interface HierarchicalEncodingDefinition : IEncodingCollection
    {
        List<IMultiFieldSortDefinition> _hierarchicalDetailEncodingDefinitions { get; }
        List<IValueFieldEncoding> _hierarchicalValueEncodingDefinitions { get; }
        IMultiFieldSortDefinition _getHierarchicalFieldsDetailEncodingDefinition();
        IValueFieldEncoding _getAggregateValueEncodingDefinition();
    }
    
    /// <summary>
    /// The lists are settable, so a caller can replace a whole list as well as edit its contents.
    /// </summary>
    internal interface IHierarchicalEncodingSettings : IEncodingSet
    {
        List<IValueFieldEncoding> _valueEncodingDefinitions { get; set; }
        List<IMultiFieldSortDefinition> _detailEncodingDefinitions { get; set; }
    }
    
    /// <summary>
    /// Hierarchical plot data: the plot element and the root of the point tree;
    /// RootPointData.GetPlot leads back here, so plot and root reach each other.
    /// </summary>
    internal interface PlotContext3 : IPlotData, IInterfaceQueryable
    {
        IPlotElement _getHierarchicalPlotDefinition();
        RootPointData _getRootPointData();
    }

    /// <summary>
    /// A tree node keyed by ChartValue. _value and _getSummaryValue are double?, so a node may
    /// carry no value. GetPath returns the path as a list of strings, and _depth returns the node's
    /// depth.
    /// </summary>
    internal interface IHierarchicalPointData : IAggregatableItem, IInterfaceQueryable, ITreeNode<IHierarchicalPointData>, IKeyed<ChartValue>
    {
        RootPointData GetRoot();
        int _depth();
        double? _value();
        double? _getSummaryValue();
        List<string> GetPath();
        string _valueDefinition();
        string GetName();
    }

    /// <summary>
    /// The tree root adds GetPlot, so from any node GetRoot followed by GetPlot reaches the
    /// PlotContext3.
    /// </summary>
    internal interface RootPointData : IHierarchicalPointData, IAggregatableItem, IInterfaceQueryable, ITreeNode<IHierarchicalPointData>, IKeyed<ChartValue>
    {
        PlotContext3 GetPlot();
    }

    /// <summary>
    /// A legend definition that exposes a hierarchical field legend encoding.
    /// </summary>
    internal interface IFieldLegend : ILegendDefinition2, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
    {
        HierarchicalLegendEncoding _getHierarchicalFieldLegendEncodingDefinition();
    }

    /// <summary>
    /// Per point-view policy: whether to filter the point out, and the value used for layout. That
    /// value is a non-nullable double, unlike the data tree's double?.
    /// </summary>
    internal interface HierarchicalLayoutPolicyBase
    {
        bool _shouldFilter(IHierarchicalPointView p);
        double _getLayoutVisualValue(IHierarchicalPointView p);
    }

    /// <summary>
    /// Builds, from a plot view, a HierarchicalLayoutPolicyBase, the same type that
    /// IHierarchicalDataView._getPointViewLayoutPolicy returns.
    /// </summary>
    internal interface IHierarchicalFilter : IInterfaceQueryable
    {
        HierarchicalLayoutPolicyBase _buildHierarchicalPointViewLayoutPolicy(IPlotView m);
    }

    /// <summary>
    /// Plot model whose root is an IPointModel2; the rest of the tree hangs from it through each
    /// node's children list.
    /// </summary>
    internal interface IHierarchicalMarker : IPlotModel, IChartElement3, IChartElement2, IInterfaceQueryable
    {
        IPointModel2 root { get; }
    }

    /// <summary>
    /// Node of the model tree: children is a List of the same type, so the model nests to any
    /// depth, and value is double? as in the data tree.
    /// </summary>
    internal interface IPointModel2 : IPointModel, IChartElement3, IChartElement2, IInterfaceQueryable
    {
        string valueDefinition { get; }
        ChartValue detail { get; }
        string name { get; }
        int depth { get; }
        double? value { get; }
        List<IPointModel2> children { get; }
    }

    /// <summary>
    /// Hierarchical plot view tying together the plot definition, the data model, the root point
    /// view, the layout policy and a value formatter.
    /// </summary>
    internal interface IHierarchicalDataView :
        IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2,
        ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider,
        ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection
    {
        IPlotElement _getHierarchicalPlotDefinition();
        PlotContext3 _getHierarchicalPlotDataModel();
        IHierarchicalPointView _getRootPointView();
        HierarchicalLayoutPolicyBase _getPointViewLayoutPolicy();
        IValueFormatter _stringFormatting();
    }

    /// <summary>
    /// One node of the view tree. _getDataValue and _getDataSummaryValue return plain double where
    /// the data tree uses double?, so the view side never holds null. Both traversals take a
    /// Handler2 callback and a context constrained to IHitItem.
    /// </summary>
    internal interface IHierarchicalPointView :
        IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2,
        IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget,
        ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor,
        ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget,
        IHitTestable3, IAnnotationHost, IPlotDefinitionProvider, ISelectableView
    {
        IHierarchicalDataView _getHierarchicalPlotView();
        string _getName();
        void _traverseHierarchicalChildView<TContext>(Handler2<IHierarchicalPointView, TContext> iterator, TContext ctx) where TContext : IHitItem;
        void _traverseHierarchicalPointView<TContext>(Handler2<IHierarchicalPointView, TContext> iterator, TContext ctx) where TContext : IHitItem;
        List<IHierarchicalPointView> _children { get; }
        double _getDataValue();
        double _getDataSummaryValue();
        int _depth();
        List<string> _path();
        ChartValue _key();
    }

    /// <summary>
    /// Sunburst plot view: on top of the hierarchical view it gives a root DataPointView, a
    /// visibility rule and a traversal with an ignoreEmptyPoint flag.
    /// </summary>
    internal interface ChartContext2 :
        IHierarchicalDataView, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable,
        IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView,
        IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost,
        IDataCollection
    {
        DataPointView _getRootSunburstPointView();
        IPointVisibilityRule _getPointVisibilityPolicy();
        void _traverseVisualPointView<TContext>(Handler2<DataPointView, TContext> iterator, bool ignoreEmptyPoint, TContext ctx) where TContext : IHitItem;
    }

    /// <summary>
    /// Lays out one point inside a rectangle relative to its parent, taking the parent's start
    /// angle, sweep and level; baseLine is double? and may be null.
    /// </summary>
    internal interface PlotViewLayout
    {
        void _layout(IChartRenderer sc, IRectangle rc, IRenderContext p, IHierarchicalPointView point, double parentStartAngle, double parentSweep, double parentLevel, double? baseLine);
    }

    /// <summary>
    /// Builds that layout from a sunburst plot view and a plugin.
    /// </summary>
    internal interface ILayoutBuilder : IInterfaceQueryable
    {
        PlotViewLayout _buildPlotViewLayout(ChartContext2 s, IPlugin env);
    }

    /// <summary>
    /// Arc geometry of one point: center, outer and inner radius, start angle and sweep, each as a
    /// getter and setter pair. DataPointView.layout takes an end angle instead; for the same arc
    /// end = start + sweep, so a start of 30 and an end of 90 give a sweep of 60.
    /// </summary>
    internal interface ISunburstPointState : IPointArrayCache, IAnimationCache, IEqualityChecker<IAnimationCache>
    {
        IPoint2 _getCenter();
        void _setCenter(IPoint2 value);
        double _getRadius();
        void _setRadius(double value);
        double _getInnerRadius();
        void _setInnerRadius(double value);
        double _getStartAngle();
        void _setStartAngle(double value);
        double _getSweepAngle();
        void _setSweepAngle(double value);
    }

    /// <summary>
    /// A sunburst point view that is also a shape: it reaches its parent view, walks the tree in
    /// two ways and is placed by layout with a center, two radii and an angle range.
    /// </summary>
    internal interface DataPointView :
        IHierarchicalPointView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable,
        IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView,
        IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor,
        ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable,
        IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider,
        ISelectableView, IShapeView, IUpdateAnimatedView, ICachedShapeView, IScaleAnimatedView,
        IRippleShapeView, IStateful, IShapeDrawer, IStyleProvider
    {
        DataPointView _getParentPointView();
        void _traversePointView<TContext>(Handler2<DataPointView, TContext> iterator, TContext ctx) where TContext : IHitItem;
        /// <summary>
        /// The only traversal in this file whose TContext carries no IHitItem constraint.
        /// </summary>
        void _deepLastTraversePointView<TContext>(Handler2<DataPointView, TContext> iterator, TContext ctx);
        void layout(IPoint2 pos, double innerRadius, double radius, double startAngle, double endAngle);
    }

    /// <summary>
    /// Tree map plot definition over HierarchicalEncodingDefinition that adds a header policy.
    /// </summary>
    internal interface ITreeMapPlotLayout :
        IPlotElement, IGenericEncodingsHost<HierarchicalEncodingDefinition>, IPlotDefinition, IPluginHost,
        IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost
    {
        IHeaderPolicy _getHeaderPolicy();
    }

    /// <summary>
    /// A single flag for header visibility; ITreeMapHeaderPlugin builds this policy from a plugin.
    /// </summary>
    internal interface IHeaderPolicy
    {
        bool _getHeaderVisible();
    }

    internal interface ITreeMapHeaderPlugin : IInterfaceQueryable
    {
        IHeaderPolicy _buildTreeMapHeaderPolicy(IPlugin env);
    }

    /// <summary>
    /// Tree map label: it measures against a single double of available size and renders into
    /// either a point rectangle or a header rectangle with a given style.
    /// </summary>
    internal interface ITreeMapLabel :
        IView, IInterfaceQueryable, ILabelView, IRotatableLabelView, ITextLabelView, IHitTestable,
        IChartElement3, IChartElement2
    {
        IRectangle _getRectangle();
        void _setLabel(String value);
        ISize _measureSize(IChartRenderer sc, double availsize);
        void renderByPointRect(IChartRenderer sc, IRectangle rect, IStyle2 style);
        void renderByHeaderRect(IChartRenderer sc, IRectangle rect, IStyle2 style);
    }
    
    /// <summary>
    /// Tree map plot view giving its definition, the root GroupPointView, a space policy of type
    /// IDonutGeometry and a visibility rule.
    /// </summary>
    internal interface GroupPointMarker :
        IHierarchicalDataView, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable,
        IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView,
        IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost,
        IDataCollection
    {
        ITreeMapPlotLayout _getTreeMapPlotDefinition();
        GroupPointView _getRootTreeMapPointView();
        IDonutGeometry _getPointSpacePolicy();
        IPointVisibilityRule _getPointVisibilityPolicy();
    }

    /// <summary>
    /// One tree map node view. Its layout rectangle is read and written through a getter and setter
    /// pair. _drawInternal takes the parent rectangle and a flag for whether the parent has a fill
    /// color, so a child draws knowing its parent's state.
    /// </summary>
    internal interface GroupPointView :
        IHierarchicalPointView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable,
        IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView,
        IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor,
        ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable,
        IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider,
        ISelectableView, IBoundable
    {
        GroupPointView _getParentPointView();
        IRectangle _getLayoutRectangle();
        void _setLayoutRectangle(IRectangle rect);
        bool _showHeader();
        bool _isSelfOrParentSelected();
        IRectangle _calculateContentRectangle();
        void _scaleByParent();
        GroupPointView _clone();
        void _drawInternal(IChartRenderer sc, IRenderContext p, IRectangle parentRect, bool parentHasFillColor);
    }

    /// <summary>
    /// Axis view with settable _center, _radius and _degree.
    /// </summary>
    internal interface IAxisElement : AxisView, IView, IInterfaceQueryable
    {
        IPoint2 _center { get; set; }
        double _radius { get; set; }
        double _degree { get; set; }
    }

    /// <summary>
    /// Label placed by a location, a center and a degree, each with a getter and setter, and laid
    /// out with a renderer and a render context.
    /// </summary>
    internal interface ILocatedLabel : IRotatableLabel, IView, IInterfaceQueryable, ITextLabelView
    {
        IPoint2 _getLocation();
        void _setLocation(IPoint2 point);
        IPoint2 _getCenter();
        void _setCenter(IPoint2 point);
        double _getDegree();
        void _setDegree(double value);
        void _layout(IChartRenderer sc, IRenderContext g);
    }

    /// <summary>
    /// Axis view carrying a settable CategoryValue; AxisView2 builds on it.
    /// </summary>
    internal interface ChartSeries4 :
        IAxisView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2,
        IIdentifiableView, IDimensionApplier, IAxisModel, ITickBuilder, ILabelTraversal
    {
        CategoryValue _getCategoryValue();
        void _setCategoryValue(CategoryValue value);
    }

    /// <summary>
    /// Rotatable label with a title and a tick value.
    /// </summary>
    internal interface IRotatableLabel : IView, IInterfaceQueryable, ITextLabelView
    {
        string _title();
        double GetTick();
    }

    /// <summary>
    /// Axis view for one category: _toLocation maps a ChartValue to a point, _initScale sets up the
    /// scale, and _layout places the axis in a rectangle.
    /// </summary>
    internal interface AxisView : IView, IInterfaceQueryable
    {
        CategoryValue _getCategoryValue();
        IDimension _getDimension();
        IPoint2 _toLocation(ChartValue p);
        void _initScale();
        void _layout(IChartRenderer sc, IRectangle rc, IRenderContext p);
    }

    /// <summary>
    /// Coordinate system definition that also gives the parallel axis option.
    /// </summary>
    internal interface AxisDefinition : ICoordinateSystemDefinition, IAxisSource, IAxisTarget
    {
        ParallelAxisOption _getParallelAxisOption();
    }

    /// <summary>
    /// Coordinate system view that attaches an axis view for a given axis, series definition and
    /// category, returning a ChartSeries4. It also holds settable scroll offsets on both axes.
    /// </summary>
    internal interface CoordinateSystemView2 :
        ICoordinateSystemView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable,
        IIdentifiableView, ILayoutable, IDisposableResource, IChartElement2, IDataSourceLoader,
        IAxisViewTraverser
    {
        ChartSeries4 _attachAxisView(IAxis2 ax, IPlotDefinition seriesEnv, CategoryValue cat);
        bool _canScroll();
        void _redraw();

        IAxesView __axesView { get; set; }
        double __scrollX { get; set; }
        double __scrollY { get; set; }
    }

    /// <summary>
    /// A category of a parallel plot: its value, label, source field and a position index; the
    /// interface writes the index only through _updateIndex, since there is no setter.
    /// </summary>
    internal interface CategoryValue
    {
        ChartValue _getValue();
        string _getLabel();
        IDataFieldDefinition _getDataFieldDefinition();
        int _getIndex();
        void _updateIndex(int value);
    }
    
    /// <summary>
    /// Parallel plot data as two arrays: the series and the category values.
    /// </summary>
    internal interface ChartContext3 : IPlotData, IInterfaceQueryable
    {
        DataSeries2[] _getSeriesList();
        CategoryValue[] _getCategoryValues();
    }
    
    /// <summary>
    /// One point at the crossing of a series and a category, with its dimension value.
    /// </summary>
    internal interface DataPoint3 : IAggregatableItem, IInterfaceQueryable
    {
        CategoryValue _getCategoryValue();
        IDimensionValue _getValue();
        DataSeries2 _getSeries();
    }

    /// <summary>
    /// A series of parallel points with a back link to its plot, a nulls flag, a detail key and a
    /// settable gradient color scale.
    /// </summary>
    internal interface DataSeries2 : IFilterableSlices, IKeyed<ChartValue>
    {
        IFilterableEncoding _getValueDefinition();
        List<DataPoint3> _getParallelPoints();
        bool _isNulls();
        ChartContext3 _getParallelPlot();
        IGroupingKeyDefinition _getDetailValue();
        IColorRangeScale _getGradientColorScale();
        void _setGradientColorScale(IColorRangeScale value);
    }

    /// <summary>
    /// Rank flow encoding that binds an array of field definitions rather than a single one.
    /// </summary>
    internal interface RankflowEncodingA : IFilterableEncoding, IIdentifiedEncoding, EncodingDefinition
    {
        IDataFieldDefinition[] _getFieldDefinitions();
    }
    
    /// <summary>
    /// Read side of the parallel encodings: one category definition, arrays of value and detail
    /// definitions, and getters for the category and for a single detail definition.
    /// </summary>
    internal interface IEncodingsDefinition2 : IEncodingCollection
    {
        ISingleFieldFilterDefinition _parallelCategoryEncodingDefinition { get; }
        IFilterableEncoding[] _parallelValueEncodingDefinitions { get; }
        IGroupedFieldDefinition[] _parallelDetailEncodingDefinitions { get; }
        ISingleFieldFilterDefinition _getCategoryEncodingDefinition();
        IGroupedFieldDefinition _getSingleFieldDetailDefinition();
    }
    
    /// <summary>
    /// Writable side of the same encodings, but using List where IEncodingsDefinition2 uses arrays.
    /// </summary>
    internal interface EncodingContext : IEncodingSet
    {
        ISingleFieldFilterDefinition _categoryEncodingDefinition { get; set; }
        List<IFilterableEncoding> _valueEncodingDefinitions { get; set; }
        List<IGroupedFieldDefinition> _detailEncodingDefinitions { get; set; }
    }

    /// <summary>
    /// Parallel plot definition with a comparer that orders views and the plot configuration
    /// option.
    /// </summary>
    internal interface PlotDefinition2 :
        IGenericEncodingsHost<IEncodingsDefinition2>, IPlotDefinition, IPluginHost, IPluginObjectProvider,
        IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, ISwapAxesProvider
    {
        IComparer2<IView> _visualViewOrderComparer { get; }
        ParallelPlotConfigOption _getParallelPlotConfigOption();
    }
    
    /// <summary>
    /// Parallel plot model as a list of series models.
    /// </summary>
    internal interface IParallelPlotModel : IPlotModel, IChartElement3, IChartElement2, IInterfaceQueryable
    {
        List<ParallelSeriesModel> seriesList { get; }
    }
    
    /// <summary>
    /// Point model keyed by dimension and detail, with a double? value.
    /// </summary>
    internal interface IStyleContainer : IPointModel, IChartElement3, IChartElement2, IInterfaceQueryable
    {
        ChartValue dimension { get; }
        double? value { get; }
        ChartValue detail { get; }
    }
    
    internal interface ParallelSeriesModel : ISeriesModel, IChartElement3, IChartElement2, IInterfaceQueryable
    {
        ChartValue detail { get; }
    }

    /// <summary>
    /// Parallel plot view: its render list, definition, data model, series views as an array and
    /// axis views as a List.
    /// </summary>
    internal interface ParallelPlotView :
        IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2,
        ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider,
        ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection,
        ISwapAxesProvider
    {
        List<IRenderable> _visualViews { get; }
        PlotDefinition2 _getParallelPlotDefinition();
        ChartContext3 _getParallelPlotDataModel();
        ParallelSeriesView[] _getParallelSeriesViews();
        List<AxisView> _getAxisViews();
    }
    
    /// <summary>
    /// Adds a lookup of the AxisView2 for a given category.
    /// </summary>
    internal interface IClipping :
        ParallelPlotView, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable,
        IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView,
        IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost,
        IDataCollection, ISwapAxesProvider
    {
        AxisView2 _getAxisView(CategoryValue category);
    }
    
    /// <summary>
    /// One point on a parallel series: its location, owning series view, category and value.
    /// </summary>
    internal interface IParallelPointView :
        IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2,
        IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget,
        ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor,
        ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget,
        IHitTestable3, IAnnotationHost, IPlotDefinitionProvider
    {
        IPoint2 _getLocation();
        ParallelSeriesView _getParallelSeriesView();
        CategoryValue _getCategoryValue();
        IDimensionValue _getValue();
    }
    
    /// <summary>
    /// Series view linking its data series, its plot view and its point views.
    /// </summary>
    internal interface ParallelSeriesView :
        ISeriesView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2,
        ICoordinateSystemLayout, IHoverable, ISelectionView, IIdentifiableView,
        IConditionalFormattingTarget, IRuleActionSetter, IAnnotatable, IAnnotationTarget,
        IAnnotationHost, ISelectableView
    {
        DataSeries2 _getParallelSeriesDataModel();
        ParallelPlotView _getParallelPlotView();
        IParallelPointView[] _getParallelPointViews();
    }
    
    /// <summary>
    /// Category axis view that is also a ChartSeries4 and exposes the rectangle of its axis line.
    /// </summary>
    internal interface AxisView2 :
        ILabelAxisView, IAxisView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3,
        IChartElement2, IIdentifiableView, IDimensionApplier, IAxisModel, ITickBuilder, ILabelTraversal,
        ChartSeries4
    {
        IRectangle _getAxisLineRectangle();
    }

    /// <summary>
    /// Series view that draws lines through the given category locations and walks its segments
    /// with a bgh callback, again with an IHitItem context.
    /// </summary>
    internal interface IConnectedSeriesView :
        ParallelSeriesView, ISeriesView, IView, IInterfaceQueryable, IRenderable, IHitTestable,
        IChartElement3, IChartElement2, ICoordinateSystemLayout, IHoverable, ISelectionView,
        IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, IAnnotatable,
        IAnnotationTarget, IAnnotationHost, ISelectableView
    {
        void _renderConnectingLines(IChartRenderer sc, IRenderContext parent, List<IRunBuilder> categoryLocations);
        double _getSeriesSegmentLength();
        void _traverseSeriesSegment<TContext>(bgh<IRunBuilder, TContext> iterator, TContext ctx) where TContext : IHitItem;
    }
    
    /// <summary>
    /// Rank flow definition that adds its option and two default template strings, one for titles
    /// and one for ranks.
    /// </summary>
    internal interface IRankflowPlotHost :
        PlotDefinition2, IGenericEncodingsHost<IEncodingsDefinition2>, IPlotDefinition, IPluginHost,
        IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider,
        IPaletteColorProviderHost, ISwapAxesProvider
    {
        IRankflowOption _getRankflowOption();
        String _getDefaultTitleTempalte();
        String _getDefaultRankTempalte();
    }

    /// <summary>
    /// One rank flow: an int rank, four measurable text views (head rank, title, left rank and
    /// right rank) and a walk over its node views.
    /// </summary>
    internal interface RankflowFlowView :
        IConnectedSeriesView, ParallelSeriesView, ISeriesView, IView, IInterfaceQueryable, IRenderable,
        IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IHoverable,
        ISelectionView, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, IAnnotatable,
        IAnnotationTarget, IAnnotationHost, ISelectableView
    {
        int _getRankValue();
        IMeasurable2 _getFlowHeadRankView();
        IMeasurable2 _getFlowTitleView();
        IMeasurable2 _getFlowLeftRankView();
        IMeasurable2 _getFlowRightRankView();
        void _traverseNodeView<TContext>(Handler2<NodeView, TContext> iterator, TContext ctx) where TContext : IHitItem;
    }

    /// <summary>
    /// Rank flow plot view that measures itself into an IRankflowMeasure, walks flows and category
    /// titles, and exposes the overall title view.
    /// </summary>
    internal interface IRankflowLabelSource :
        IClipping, ParallelPlotView, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable,
        IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView,
        IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost,
        IDataCollection, ISwapAxesProvider
    {
        IRankflowMeasure _measure(IChartRenderer sc, ISize availSize);
        void _traverseRankflowFlowView<TContext>(Handler2<RankflowFlowView, TContext> iterator, TContext ctx) where TContext : IHitItem;
        void _traverseRankflowCategoryTitleView<TContext>(Handler2<IMeasurable2, TContext> iterator, TContext ctx) where TContext : IHitItem;
        IMeasurable2 _getRankflowTitleView();
    }
    
    /// <summary>
    /// Largest measured sizes across nodes, rank labels, category titles and flow titles, plus the
    /// title size.
    /// </summary>
    internal interface IRankflowMeasure : IMeasureResult
    {
        ISize _maxNodeSize { get; }
        ISize _maxHeadRankSize { get; }
        ISize _maxLeftRankSize { get; }
        ISize _maxRightRankSize { get; }
        ISize _maxCategoryTitleSize { get; }
        ISize _maxFlowTitleSize { get; }
        ISize _titleSize { get; }
    }
    
    /// <summary>
    /// Lays out a whole rank flow plot view in a rectangle.
    /// </summary>
    internal interface IRankflowPlotLayout
    {
        void _layoutRankflowPlotView(IChartRenderer sc, IRectangle rc, IRenderContext p, IRankflowLabelSource plotView);
    }
    
    /// <summary>
    /// Text view measured against an available size and laid out in a rectangle; it also exposes
    /// its text view and its text option.
    /// </summary>
    internal interface IMeasurable2 : IRotatableLabelView, ITextLabelView, IView, IInterfaceQueryable, IHitTestable
    {
        IMeasureResult _measure(IChartRenderer sc, ISize availSize);
        void _layout(IChartRenderer sc, IRectangle rc, IRenderContext parent);
        ITextView _getTextView();
        TextOption _getTextOption();
    }
    
    /// <summary>
    /// Lays out one rank flow label view, given a rectangle and a size.
    /// </summary>
    internal interface LayoutPolicyBase
    {
        void _layoutRankflowLableView(IChartRenderer sc, IRectangle rc, IRenderContext parent, IMeasurable2 textView, ISize size);
    }
    
    /// <summary>
    /// Intervals for major ticks, minor ticks and labels, each a plain double.
    /// </summary>
    internal interface ITickAxisDefinition : ILayoutContext, IInterfaceQueryable
    {
        double _majorTickInterval { get; }
        double _minorTickInterval { get; }
        double _labelInterval { get; }
    }
    
    /// <summary>
    /// Settable flag marking a tick as hidden by the interval.
    /// </summary>
    internal interface HideableTickView : IView, IInterfaceQueryable
    {
        bool _intervalHidden { get; set; }
    }

    /// <summary>
    /// Point group that also has a rectangle.
    /// </summary>
    internal interface IPlacedPointView : IPointGroupView
    {
        IRectangle _rectangle();
    }

    /// <summary>
    /// A stack of point views: its visibility, owning plot view, the points, the top and bottom
    /// points and their sum as a double.
    /// </summary>
    internal interface IPointGroupView
    {
        bool _visible();
        CartesianPlotView3 _plotView();
        List<IPointView> _points();
        IPointView GetTopPoint();
        IPointView _bottom();
        double GetSum();
    }
    
    /// <summary>
    /// Radial point group with a start angle, sweep, outer and inner radius and center, plus a
    /// lookup for the coordinate at a given angle and radius.
    /// </summary>
    internal interface IRadialPointGroupView : IPointGroupView
    {
        double _startAngle();
        double _sweep();
        double _radius();
        double _innerRadius();
        IPoint2 _center();
        IPoint2 _getPointCoordOnStackRadialBarCluster(double angle, double radius);
    }

    /// <summary>
    /// Junction shape that also takes an image shape.
    /// </summary>
    internal interface IJunctionLayoutable : IJunctionShape, IJunctionSource, IAttachmentAxis
    {
        void _setImageShape(IImageInfo shape);
    }
    
    /// <summary>
    /// Junction shape with a settable angle and layouter; _position takes an optional GCESPosition?
    /// that defaults to null.
    /// </summary>
    internal interface IJunctionShape : IJunctionSource, IAttachmentAxis
    {
        void _setAngle(double angle);
        void _setJunctionLayouter(JunctionLayouter layouter);
        GCESPosition _position(GCESPosition? p = null);
    }
    
    /// <summary>
    /// Set up from a list of DataLabelView3 and a render context, and laid out with a RenderAction
    /// callback.
    /// </summary>
    internal interface IChartElement4
    {
        void Initialize(List<DataLabelView3> pathes, IRenderContext g);
        void _layout(RenderAction cb, IRenderContext g);
    }
    
    internal interface ILayoutable2
    {
        void _loop();
    }
    
    /// <summary>
    /// Frame and timer scheduling: requestAnimationFrame takes an ILayoutable2 callback and
    /// optional control options that default to null, and setTimeOut takes a delay in milliseconds
    /// and a RenderAction.
    /// </summary>
    internal interface IAnimator
    {
        void requestAnimationFrame(ILayoutable2 callback, IChartControl options = null);
        void setTimeOut(double ms, RenderAction callback);
    }

    /// <summary>
    /// Size legend source that exposes an ISizeRange argument option.
    /// </summary>
    internal interface ISizeLegendSource :
        IAggregateNumberFieldLegendEncoding, IAggregateFieldLegendEncoding, ILegendDefinition2,
        ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
    {
        ISizeRange _argumentsOption { get; }
    }
    
    /// <summary>
    /// Data label with settable line points, the DonutPointView it belongs to, a refresh that takes
    /// a renderer, and its size and rectangle.
    /// </summary>
    internal interface DataLabelView5 :
        ILabelView, IView, IInterfaceQueryable, IRotatableLabelView, ITextLabelView, IHitTestable,
        IChartElement3, IChartElement2
    {
        List<IPoint2> linePoints { get; set; }
        DonutPointView _radialBarPointView();
        void _refresh(IChartRenderer sc);
        ISize _getSize();
        IRectangle _getRectangle();
    }

    /// <summary>
    /// Sankey category encoding that names two fields, a from field and a to field.
    /// </summary>
    internal interface ISankeyCategoryEncodingDefinition : IFilteredDefinition, EncodingDefinition
    {
        IDataFieldDefinition _fromFieldDefinition { get; }
        IDataFieldDefinition _toFieldDefinition { get; }
    }
    
    /// <summary>
    /// Read side of the Sankey encodings; ISankeySeriesSettings below is the settable side.
    /// </summary>
    internal interface ISankeySeries : IEncodingCollection
    {
        ISankeyCategoryEncodingDefinition _sankeyCategoryEncodingDefinition { get; }
        List<IValueFieldEncoding> _sankeyValueEncodingDefinitions { get; }
        ISankeyCategoryEncodingDefinition _getCategoryEncodingDefinition();
        IValueFieldEncoding _getValueEncodingDefinition();
    }
    
    internal interface ISankeySeriesSettings : IEncodingSet
    {
        ISankeyCategoryEncodingDefinition _categoryEncodingDefinition { get; set; }
        List<IValueFieldEncoding> _valueEncodingDefinitions { get; set; }
    }
    
    /// <summary>
    /// A node's color and its label text are built by separate builders, one for each concern.
    /// </summary>
    internal interface SankeyColorBuilderBase
    {
        IColor _buildNodeColor(SankeyNodeView node);
    }
    
    internal interface SankeyLabelBuilderBase
    {
        string _buildNodeLabelText(SankeyNodeView node, DataLabelModel nodeTextOption);
    }
    
    /// <summary>
    /// Node style builder giving a normal, hover, selected and unselected style for a node, plus
    /// the color builder.
    /// </summary>
    internal interface ElementOptions
    {
        SankeyColorBuilderBase _nodeColorBuilder { get; }
        IStyle2 _buildNodeStyle(SankeyNodeView node);
        IStyle2 _buildNodeHoverStyle(SankeyNodeView node);
        IStyle2 _buildNodeSelectedStyle(SankeyNodeView node);
        IStyle2 _buildNodeUnselectedStyle(SankeyNodeView node);
    }
    
    /// <summary>
    /// One Sankey flow record: source, target and value as ChartValue, and an optional weight as
    /// double?.
    /// </summary>
    internal interface SankeyFlowData : IAggregatableItem, IInterfaceQueryable
    {
        ChartValue _source { get; }
        ChartValue _target { get; }
        ChartValue _value { get; }
        double? _weight { get; }
    }
    
    internal interface ISankeyOptions : IPlotData, IInterfaceQueryable
    {
        List<SankeyFlowData> _getSankeyFlowsData();
    }
    
    /// <summary>
    /// Sankey plot definition that keeps node and flow settings apart: value color providers,
    /// palette color providers, color iterators and tooltip options each come in a node version and
    /// a flow version.
    /// </summary>
    internal interface SankeyPlotDefinition :
        IGenericEncodingsHost<ISankeySeries>,
        IPlotDefinition,
        IPluginHost,
        IPluginObjectProvider,
        IAxisSource,
        IAxisTarget,
        ILegendPickPolicyProvider,
        IPaletteColorProviderHost
    {
        IValueColorProvider _nodeValueColorProvider { get; }
        IValueColorProvider _flowValueColorProvider { get; }
        IComparer2<IView> _visualViewOrderComparer { get; }
        ffn _getNodeLabelDefinition();
        IPaletteColorProvider _getNodePaletteColorProvider();
        IPaletteColorProvider _getFlowPaletteColorProvider();
        IColorIterator _getNodeColorIterator();
        IColorIterator _getFlowColorIterator();
        DataLabelModel _getNodeTextOption();
        TooltipOption _getNodeTooltipOption();
        TooltipOption _getFlowTooltipOption();
        ISankeyElement _getSankeyPlotConfigOption();
    }
    
    /// <summary>
    /// Node label view laid out with a renderer and a render context.
    /// </summary>
    internal interface ISankeyNodeLabelView : IRotatableLabelView, ITextLabelView, IView, IInterfaceQueryable, IHitTestable
    {
        void _layout(IChartRenderer sc, IRenderContext g);
    }

    /// <summary>
    /// Builds a node label view from the node, its text and its text option.
    /// </summary>
    internal interface ISankeyNodeLabelBuilder
    {
        ISankeyNodeLabelView _buildNodeLabelView(SankeyNodeView node, String text, DataLabelModel nodeTextOption);
    }
    
    internal interface ISankeyFlowModel : IPointModel, IChartElement3, IChartElement2, IInterfaceQueryable
    {
        double? value { get; }
    }
    
    /// <summary>
    /// Node model with settable hover and selected flags and read-only value, text, tooltip and
    /// style.
    /// </summary>
    internal interface ISankeyNodeModel : IChartElement3, IChartElement2, IInterfaceQueryable
    {
        ChartValue value { get; }
        DataLabelModel text { get; }
        TooltipOption tooltip { get; }
        StyleOption style { get; }
        bool hover { get; set; }
        bool selected { get; set; }
    }
    
    /// <summary>
    /// Sankey plot model as separate lists of nodes and flows.
    /// </summary>
    internal interface ISankeyPlotModel :
        IPlotModel,
        IChartElement3,
        IChartElement2,
        IInterfaceQueryable
    {
        List<ISankeyNodeModel> nodes { get; }
        List<ISankeyFlowModel> flows { get; }
    }
    
    /// <summary>
    /// One Sankey flow view: its source and target node views, a double? weight, a settable color,
    /// an index and a shown weight as a plain double.
    /// </summary>
    internal interface SankeyFlowView :
        IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2,
        IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget,
        ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor,
        ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget,
        IHitTestable3, IAnnotationHost, IPlotDefinitionProvider
    {
        double? _weight { get; }
        SankeyPlotView _getSankeyPlotView();
        SankeyNodeView _getSourceNodeView();
        SankeyNodeView _getTargetNodeView();
        ISankeyFlowModel _toSankeyFlowModel();
        IColor _color { get; set; }
        int _getIndex();
        double _getShowWeight();
    }

    /// <summary>
    /// One Sankey node view; its weight is a plain double from a method, unlike a flow's double?
    /// weight.
    /// </summary>
    internal interface SankeyNodeView :
        IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2,
        IHoverable, IAdornerView, ISelectionView, IConditionalFormattingTarget, IRuleActionSetter
    {
        ChartValue _value { get; }
        ElementOptions _nodeStyleBuilder { get; }
        DataLabelModel _textOption { get; }
        TooltipOption _tooltipOption { get; }
        IColor _paletteColor { get; }
        SankeyPlotView _getSankeyPlotView();
        double _weight();
        ISankeyNodeModel _toSankeyNodeModel();
        StyleOption _internalStyle();
        int _getIndex();
    }
    
    /// <summary>
    /// Sankey plot view that lists its render items and walks node and flow views with a context
    /// constrained to IHitItem.
    /// </summary>
    internal interface SankeyPlotView :
        IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2,
        ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider,
        ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection
    {
        List<IRenderable> _visualViews { get; }
        SankeyPlotDefinition _getSankeyPlotDefinition();
        void _traverseNodeView<TContext>(Handler2<SankeyNodeView, TContext> iterator, TContext ctx) where TContext : IHitItem;
        void _traverseFlowView<TContext>(Handler2<SankeyFlowView, TContext> iterator, TContext ctx) where TContext : IHitItem;
    }

    /// <summary>
    /// Radial flow geometry in polar points, with an optional curve width in radians.
    /// </summary>
    internal interface IRadialFlowShape : IShapeDrawer, IStyleProvider
    {
        IPolarPoint _getStart();
        IPolarPoint _getEnd();
        double? _getCurveWidthInRadian();
    }
    
    /// <summary>
    /// Flow shape with an optional drop-off width as double?.
    /// </summary>
    internal interface IDropOffFlowShape : IFlowShape, IShapeDrawer, IStyleProvider
    {
        double? _getDropOffWidth();
    }
    
    /// <summary>
    /// Flat flow geometry with a settable start, end and curve width; the curve width getter
    /// returns double? while the setter takes a plain double.
    /// </summary>
    internal interface IFlowShape : IShapeDrawer, IStyleProvider
    {
        IPoint2 _getStart();
        IPoint2 _getEnd();
        double? _getCurveWidth();
        void _setStart(IPoint2 value);
        void _setEnd(IPoint2 value);
        void _setCurveWidth(double value);
    }
    
    /// <summary>
    /// _type is a compile-time constant shared by all instances; the class adds no other member and
    /// inherits from PolarCoordinateSystemDefinition.
    /// </summary>
    internal class SankeyRadialCoordinateSystemDefinition : PolarCoordinateSystemDefinition, ISankeyDefinition, byd, ICoordinateSystemDefinition, IAxisSource, IAxisTarget
    {
        public const string _type = "SankeyRadial";
    }
    
    /// <summary>
    /// Radial coordinate system view that returns its radial Sankey plot view.
    /// </summary>
    internal interface ISankeyPlotView :
        IPolarCoordinateSystemView, ICoordinateSystemView, IView, IInterfaceQueryable,
        ICoordinateSystemLayout, IHitTestable, IIdentifiableView, ILayoutable, IDisposableResource,
        IChartElement2, IDataSourceLoader
    {
        SankeyPlotView3 _getSankeyPlotView();
    }
    
    /// <summary>
    /// Radial Sankey definition that sizes nodes as a percentage of the radius and spaces them by
    /// an angle in radians.
    /// </summary>
    internal interface ISankeyPlot :
        SankeyPlotDefinition,
        IGenericEncodingsHost<ISankeySeries>,
        IPlotDefinition,
        IPluginHost,
        IPluginObjectProvider,
        IAxisSource,
        IAxisTarget,
        ILegendPickPolicyProvider,
        IPaletteColorProviderHost
    {
        double _nodeHeightInPercentageOfRadius { get; }
        double _nodeGapInRadian { get; }
    }
    
    /// <summary>
    /// Radial flow view joining two FlowNodeView ends, with its radial plot view and a rotated
    /// layout rectangle.
    /// </summary>
    internal interface SankeyFlowView2 :
        SankeyFlowView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable,
        IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView,
        IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor,
        ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable,
        IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider,
        IShapeView, IRadialFlowShape, IShapeDrawer, IStyleProvider
    {
        FlowNodeView _source { get; }
        FlowNodeView _target { get; }
        SankeyPlotView3 _sankeyPlotView();
        RotatedRectangle _getLayoutShape();
    }
    
    /// <summary>
    /// Computes a radial flow's start, end and curve width; here the curve width is a plain double,
    /// while IRadialFlowShape._getCurveWidthInRadian returns double?.
    /// </summary>
    internal interface SankeyLinkBase
    {
        IPolarPoint _getStartCoordinateValue(SankeyFlowView2 flowModel);
        IPolarPoint _getEndCoordinateValue(SankeyFlowView2 flowModel);
        double _getCurveWidthInRadian(SankeyFlowView2 flowModel);
    }
    
    /// <summary>
    /// Radial node view with lists of incoming and outgoing flows and a settable polar location,
    /// width in radians and height in radius units.
    /// </summary>
    internal interface FlowNodeView :
        SankeyNodeView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3,
        IChartElement2, IHoverable, IAdornerView, ISelectionView, IConditionalFormattingTarget,
        IRuleActionSetter
    {
        List<SankeyFlowView2> _incomes { get; }
        List<SankeyFlowView2> _outcomes { get; }
        IPolarPoint _getLocation();
        void _setLocation(IPolarPoint value);
        double _getWidthInRadian();
        void _setWidthInRadian(double value);
        double _getHeightInRadius();
        void _setHeightInRadius(double value);
        void _layout(IChartRenderer sc, IRenderContext g);
        SankeyPlotView3 _sankeyPlotView();
        RotatedRectangle _getLayoutShape();
    }
    
    /// <summary>
    /// Radial Sankey plot view holding flow and node view lists, its definition, its coordinate
    /// system view and rotated layout shapes.
    /// </summary>
    internal interface SankeyPlotView3 :
        SankeyPlotView, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3,
        IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView,
        IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost,
        IDataCollection
    {
        List<SankeyFlowView2> _flowViews { get; }
        List<FlowNodeView> _nodeViews { get; }
        ISankeyPlot _getSankeyRadialPlotDefinition();
        ISankeyPlotView _getSankeyRadialCoordinateSystemView();
        List<RotatedRectangle> _getLayoutShapes();
    }
    
    /// <summary>
    /// Flat Sankey definition that sizes nodes by a gap and a width.
    /// </summary>
    internal interface ISankeyPlotMarker :
        SankeyPlotDefinition,
        IGenericEncodingsHost<ISankeySeries>,
        IPlotDefinition,
        IPluginHost,
        IPluginObjectProvider,
        IAxisSource,
        IAxisTarget,
        ILegendPickPolicyProvider,
        IPaletteColorProviderHost
    {
        double _nodeGap { get; }
        double _nodeWidth { get; }
    }
    
    /// <summary>
    /// Flat flow view joining two NodeView2 ends within a SankeyChartView.
    /// </summary>
    internal interface FlowView :
        SankeyFlowView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable,
        IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView,
        IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor,
        ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable,
        IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider,
        IShapeView, IFlowShape, IShapeDrawer, IStyleProvider
    {
        NodeView2 _source { get; }
        NodeView2 _target { get; }
        SankeyChartView _sankeyPlotView();
    }
    
    /// <summary>
    /// Flat node view with incoming and outgoing flows, laid out into a size rectangle.
    /// </summary>
    internal interface NodeView2 :
        SankeyNodeView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3,
        IChartElement2, IHoverable, IAdornerView, ISelectionView, IConditionalFormattingTarget,
        IRuleActionSetter, IBoundable
    {
        List<FlowView> _incomes { get; }
        List<FlowView> _outcomes { get; }
        SankeyChartView _sankeyPlotView();
        void _layout(IChartRenderer sc, IRectangle sizeRect, IRenderContext g);
    }
    
    /// <summary>
    /// Flat Sankey plot view with flow and node lists and separate lists of source node views and
    /// target node views.
    /// </summary>
    internal interface SankeyChartView :
        SankeyPlotView, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3,
        IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView,
        IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost,
        IDataCollection
    {
        List<FlowView> _flowViews { get; }
        List<NodeView2> _nodeViews { get; }
        ISankeyPlotMarker _getSankeyXyPlotDefinition();
        List<NodeView2> _getSourceNodeViews();
        List<NodeView2> _getTargetNodeViews();
    }

    /// <summary>
    /// Waterfall series definition that exposes its waterfall option.
    /// </summary>
    internal interface IWaterfallPlotDefinition :
        SeriesDefinition, IGenericEncodingsHost<IEncodingsDefinition>, IPlotDefinition, IPluginHost,
        IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider,
        IPaletteColorProviderHost, ISwapAxesProvider, IAxisModeProvider
    {
        adf _getWaterfallOption();
    }
    
    /// <summary>
    /// Point model with a settable waterfall type string.
    /// </summary>
    internal interface IWaterfallPointModel : IPointModel, IChartElement3, IChartElement2, IInterfaceQueryable
    {
        string waterfallType { get; set; }
    }
    
    internal interface IWaterfallPlotView :
        IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2,
        ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider,
        ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection
    {
        IWaterfallPlotDefinition _getWaterfallPlotDefinition();
    }
    
    /// <summary>
    /// Waterfall point view that reads and writes the point type as a string through a getter and
    /// setter pair.
    /// </summary>
    internal interface IWaterfallPointView :
        IPointView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable,
        IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView,
        IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor,
        ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable,
        IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider,
        IBoundable, IBoundingRectangleProvider, IEvaluationContext, ITokenValueProvider,
        IIdentifierResolver, ITemplateFormatter, ISwapAxesProvider, IAxisModeProvider
    {
        string _getWaterfallPointType();
        void _setWaterfallPointType(String value);
    }
    
    /// <summary>
    /// Two mutable int fields with value semantics: assignment copies both, and the default value
    /// has First 0 and Second 0.
    /// </summary>
    internal struct IntPair
    {
        public int First, Second;
    }
}
