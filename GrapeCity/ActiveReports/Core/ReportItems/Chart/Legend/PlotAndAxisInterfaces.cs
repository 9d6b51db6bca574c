/*
 * Declares the internal contracts that the chart's plots, data, views, axes and geometry are
 * written against, with no implementation. A PlotFactory turns a chart view and an
 * IPlotAreaDefinition2 into an IChartPlot. An IPlotDefinition produces IPlotData from one data
 * source, then an IPlotView from a layout view plus that data. Plot views own point views and
 * expose traversal hooks, and axis views carry a replaceable IAxisScaleModel. Many "Builder"
 * interfaces hand back policy objects, and the "WithXbs" variants take a plugin list instead of
 * their plain input. Colors, points, rectangles, paths and regions are modelled as small
 * interfaces with their own builders.
 */
using System.Collections.Generic;
using Aggregate = GrapeCity.DataVisualization.Options.Aggregate;
using AxisPosition = GrapeCity.DataVisualization.Options.AxisPosition;
using GradientUnits = GrapeCity.DataVisualization.Options.GradientUnits;
using OverlayDisplay = GrapeCity.DataVisualization.Options.OverlayDisplay;
using Position = GrapeCity.DataVisualization.Options.Position;
using TextOverflow = GrapeCity.DataVisualization.Options.TextOverflow;
using ValueScaleType = GrapeCity.DataVisualization.Options.ValueScaleType;
using ColorType = GrapeCity.DataVisualization.Chart.ColorType;
using FontStyle = GrapeCity.DataVisualization.Chart.FontStyle;
using PathCommandType = GrapeCity.DataVisualization.Chart.PathCommandType;
using RegionType = GrapeCity.DataVisualization.Chart.RegionType;
using TextWritingMode = GrapeCity.DataVisualization.Chart.TextWritingMode;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Root object for one plot area. It joins the view, rendering, hit-test, layout, identity,
    /// disposal and selection contracts, and it exposes both the plot views and the legend views
    /// drawn for that area.
    /// </summary>
    internal interface IChartPlot : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ILayoutRootView, ICoordinateSystemLayout, IBoundable, ILayoutable, IIdentifiableView, IDisposableResource, ISelectableView
    {
        /// <summary>
        /// Exposed as a read-only property here and on IPlotView. IPlotDefinition instead hands one
        /// out through the _getColorIterator() method.
        /// </summary>
        IColorIterator _colorIterator { get; }

        IPlotAreaDefinition2 _getDefinition();

        IChartView _getDvView();

        /// <summary>
        /// Returned as a List, so one plot area can hold several plot views. Each IPlotView points
        /// back to its host through _getLayoutView().
        /// </summary>
        List<IPlotView> _getPlotViews();

        List<ILegendView> _getLegendViews();

        /// <summary>
        /// Takes the whole data source collection, while IPlotDefinition._createData works on one
        /// IDataSource2 at a time.
        /// </summary>
        void _loadDataSources(IDataSourceCollection dataSources);

        void _layoutData();

        /// <summary>
        /// Read-write flag; the contract does not say which calls set or clear it.
        /// </summary>
        bool _isDataDirty { get; set; }
    }

    /// <summary>
    /// The type parameter is constrained to IPlotAreaDefinition2, so a factory can accept a
    /// narrower definition type and still return IChartPlot. The name argument is passed through
    /// with the chart view and definition.
    /// </summary>
    internal delegate IChartPlot PlotFactory<TDefinition>(IChartView chartView, TDefinition definition, string name) where TDefinition : IPlotAreaDefinition2;

    /// <summary>
    /// Data side of one plot, linked back to the IPlotDefinition that created it. _initialize is
    /// separate from construction, so the object can exist before its slices are set up.
    /// </summary>
    internal interface IPlotData : IInterfaceQueryable
    {
        IPlotDefinition _getDefinition();

        void _initialize();

        /// <summary>
        /// The same IDataSlice property appears on IAggregatableItem and IFilterableSlices, so code
        /// can read slices through any of the three.
        /// </summary>
        IDataSlice _dataSlices { get; }
    }

    /// <summary>
    /// A data item that can be filtered and aggregated. GetItems returns values keyed by string,
    /// and the value type ChartValue matches IPointView2.getItem1.
    /// </summary>
    internal interface IAggregatableItem : IInterfaceQueryable
    {
        string additionalKind { get; set; }

        bool _filtered { get; set; }

        /// <summary>
        /// A double rather than an integer, the same type IPointView2._getDataIndex returns.
        /// </summary>
        double _dataIndex { get; }

        Dictionary<string, ChartValue> GetItems();

        /// <summary>
        /// Requires an Aggregate here. The IPointView2 method of the same name takes Aggregate? and
        /// so also accepts no aggregate.
        /// </summary>
        ChartValue _getAggregateValue(IDataField field, Aggregate aggregate);

        IDataSlice _dataSlices { get; }
    }

    /// <summary>
    /// Narrow subset of IAggregatableItem that keeps only the filter flag and the slices. Code that
    /// only filters can depend on it without the aggregation members.
    /// </summary>
    internal interface IFilterableSlices
    {
        bool _filtered { get; set; }

        IDataSlice _dataSlices { get; }
    }

    /// <summary>
    /// Adds a strongly typed encodings getter on top of IPlotDefinition. Because TEncodings must
    /// implement IEncodingCollection, the result also fits wherever _getEncodingsDefinition's
    /// return type is expected.
    /// </summary>
    internal interface IGenericEncodingsHost<TEncodings> : IPlotDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost where TEncodings : IEncodingCollection
    {
        TEncodings _getGenericEncodingsDefinition();
    }

    /// <summary>
    /// Central description of one plot. It gives configuration, schema, color and hover providers,
    /// axis options, legend hooks and overlay and label definitions, and it creates the plot's data
    /// and view objects.
    /// </summary>
    internal interface IPlotDefinition : IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost
    {
        /// <summary>
        /// Two configuration objects of different types are exposed: this PlotConfig2 and
        /// _plotOption of type PlotConfig3. Only PlotConfig3 is passed to IPlotDefinitionBuilder.
        /// </summary>
        PlotConfig2 _plotConfigOption { get; }

        IValueColorProvider _valueColorProvider { get; }

        IDataSchema _dataSchema { get; }

        IVisualOrderProvider _hoverBehaviorPolicy { get; }

        /// <summary>
        /// Returns IPlotAreaDefinition, a different type from the IPlotAreaDefinition2 that
        /// IChartPlot and PlotFactory use.
        /// </summary>
        IPlotAreaDefinition _getLayoutDefinition();

        /// <summary>
        /// Data model, plot type, name and coordinate system kind are all returned as plain
        /// strings, not enums, so their allowed values are not fixed by this contract.
        /// </summary>
        string _getDataModelType();

        string _getType();

        string _getName();

        string _getCoordinateSystemType();

        IEncodingCollection _getEncodingsDefinition();

        List<IOverlayDefinition> _overlayDefinitions();

        List<IDataLabelDefinition> _dataLabelDefinitions();

        List<ISymbolDefinitionCollection> _getSymbolDefinitionProviderList();

        /// <summary>
        /// Visitor style: each legend item is handed to a PluginAction&lt;ILegendItem&gt; instead
        /// of being returned as a list.
        /// </summary>
        void _traverseLegendDefinition(PluginAction<ILegendItem> action);

        /// <summary>
        /// Builds the data for one data source. Its result is the input _createView needs.
        /// </summary>
        IPlotData _createData(IDataSource2 dataSource);

        /// <summary>
        /// Needs both the host layout view and an IPlotData, such as one returned by _createData,
        /// so data must exist before the view is built.
        /// </summary>
        IPlotView _createView(ICoordinateSystemHostView layoutView, IPlotData data);

        PlotConfig3 _plotOption { get; }

        /// <summary>
        /// Of all this interface's properties, this is the only one with a setter, so the
        /// coordinate system can be assigned after the definition exists.
        /// </summary>
        ICoordinateSystemDefinition coordinateSystemDefinition { get; set; }

        List<IAxis2> _axisOptions { get; }

        ILayoutDefinition _pointLayoutListDefinition { get; }

        ILegendSymbolViewFactory _legendSymbolViewBuilder { get; }

        ILegendAdopter _legendAdopter { get; }

        IColorIterator _getColorIterator();
    }

    /// <summary>
    /// Supplies the list of coordinate system definitions that IPlotDefinitionBuilder receives with
    /// the layout definition and plot options.
    /// </summary>
    internal interface IPlotCoordinateSystems
    {
        List<ICoordinateSystemDefinition> _coordinateSystemDefinitions { get; }
    }

    internal interface IPlotDefinitionBuilder : IInterfaceQueryable
    {
        IPlotDefinition _buildPlotDefinition(ICoordinateLayoutDefinition layoutDefinition, PlotConfig3 plotOption, IPlotCoordinateSystems coordinateSystems);
    }

    /// <summary>
    /// Re-lists IPlotDefinition's base interfaces and adds one query. Callers can ask whether
    /// mirroring is supported before relying on it.
    /// </summary>
    internal interface IMirrorablePlotDefinition : IPlotDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost
    {
        bool _supportMirror();
    }

    /// <summary>
    /// An extra element attached to a plot view and reached through
    /// IPlotView._traverseAdditionView. _getOverlayDisplay reports how it is displayed as an
    /// OverlayDisplay value.
    /// </summary>
    internal interface IPlotAddition : IView, IInterfaceQueryable
    {
        IPlotView _getPlotView();

        OverlayDisplay _getOverlayDisplay();

        void _layout(IChartRenderer renderer, IRenderContext context);

        /// <summary>
        /// Takes no arguments and returns nothing, so any data it uses must come from the
        /// addition's own state.
        /// </summary>
        void useData();
    }

    /// <summary>
    /// View for one plot inside a coordinate system. It owns point, overlay, adorner and data label
    /// views, lays them out within a rectangle and answers selector queries over its points.
    /// </summary>
    internal interface IPlotView : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection
    {
        IColorIterator _colorIterator { get; }

        IDataLabelDefinition _getDataLabelDefinitionForPointView();

        ICoordinateSystemHostView _getLayoutView();

        List<IPointView2> _getPointViews();

        List<IOverlayItemView> _getOverlayViews();

        /// <summary>
        /// All four traversal methods share one shape: a Handler2 over one kind of child plus a
        /// context constrained to IHitItem. The context keeps its concrete type through the walk.
        /// ISeriesView and IAxisViewTraverser use the same pattern.
        /// </summary>
        void _traversePointView<TContext>(Handler2<IPointView2, TContext> handler, TContext context) where TContext : IHitItem;

        void _traverseAdditionView<TContext>(Handler2<IPlotAddition, TContext> handler, TContext context) where TContext : IHitItem;

        void _traverseOverlayView<TContext>(Handler2<IOverlayItemView, TContext> handler, TContext context) where TContext : IHitItem;

        void _traverseDataLabelContainerView<TContext>(Handler2<ILabelContainerView, TContext> handler, TContext context) where TContext : IHitItem;

        void _applyConditionFormattingRules();

        List<IAdornerView> _getAdornerSelectingViews();

        ICoordinateSystemView _coordinateSystemView();

        /// <summary>
        /// Returns the plot's current rectangle. _layout receives a rectangle as input, so the two
        /// can differ between layouts.
        /// </summary>
        IRectangle _rectangle();

        /// <summary>
        /// Has the same return type as _getPointViews. Both exist, so a caller can take every point
        /// view or only a filtered set.
        /// </summary>
        List<IPointView2> _filterPointViews();

        ILabelTemplate _getDataLabelOptionForPointView();

        TooltipOption _dataPointTooltipOption();

        /// <summary>
        /// The same no-argument data layout entry point is declared on IChartPlot and
        /// IPlotLayoutView.
        /// </summary>
        void _layoutData();

        void _generateOverlays();

        /// <summary>
        /// Matches point views against a selector string. The selector syntax is not defined by
        /// this contract.
        /// </summary>
        List<IPointView2> _query(string selector);

        void _layout(IChartRenderer renderer, IRectangle rectangle, IRenderContext context);

        IPlotListView _plotListView();

        IRenderableList _getDataLabelsRender();
    }

    /// <summary>
    /// Produces one IColor for any IView. IPlotColorPolicyBuilder creates it from a plot view and a
    /// plugin.
    /// </summary>
    internal interface IPlotColorBuilder
    {
        IColor _buildColor(IView view);
    }

    internal interface IPlotColorPolicyBuilder : IInterfaceQueryable
    {
        IPlotColorBuilder _buildPlotColorPolicy(IPlotView plotView, IPlugin plugin);
    }

    /// <summary>
    /// Style factory for point views: one color method plus six style methods. The six cover normal
    /// and hover drawing, each in plain, selected or unselected form. Only the selected forms take
    /// a SelectionStyleOption.
    /// </summary>
    internal interface IPointStyleBuilder
    {
        IColor _buildColor(IPointView2 pointView);

        IStyle2 _buildPointStyle(IPointView2 pointView);

        IStyle2 _buildSelectedPointStyle(IPointView2 pointView, SelectionStyleOption selectedStyle);

        IStyle2 _buildUnselectedPointStyle(IPointView2 pointView);

        IStyle2 _buildHoverPointStyle(IPointView2 pointView);

        IStyle2 _buildSelectedHoverPointStyle(IPointView2 pointView, SelectionStyleOption selectedStyle);

        IStyle2 _buildUnselectedHoverPointStyle(IPointView2 pointView);
    }

    /// <summary>
    /// View for one data point. It carries coordinates, styles, legend and filter state, its data
    /// label and tooltip content, and links back to its plot view.
    /// </summary>
    internal interface IPointView2 : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider
    {
        IPlotView _getPlotView();

        ILabelTemplate _getTextOption();

        TooltipOption _getTooltipOption();

        void _layout(IChartRenderer renderer, IRenderContext context);

        /// <summary>
        /// Legend filtering has its own get/set pair apart from _isFiltered, so the contract allows
        /// the two states to differ.
        /// </summary>
        bool _getLegendFiltered();

        void _setLegendFiltered(bool filtered);

        bool _isFiltered();

        bool _floated { get; set; }

        double _scale { get; set; }

        /// <summary>
        /// X and y values are lists, so one point can carry more than one value on each axis. Each
        /// getter has a matching setter.
        /// </summary>
        List<double> _getXs();

        void _setXs(List<double> xs);

        List<double> _getYs();

        void _setYs(List<double> ys);

        /// <summary>
        /// Style that can be set from outside the view, alongside the _internalStyle() method and
        /// the read-only style property.
        /// </summary>
        IStyle2 _externalStyle { get; set; }

        void cloneId(IPointView2 source);

        IIndexer _modelProxy();

        AttachmentAgentRegistry _getAttachmentAgentManager();

        ITextContent _dataLabel();

        /// <summary>
        /// The optional parameter defaults to null, so this can be called with no argument or with
        /// an existing label view.
        /// </summary>
        ILabelView _dataLabelView(ILabelView labelView = null);

        IMarkerStyle _internalStyle();

        SelectionStyleOption _internalSelectedStyle();

        SelectionStyleOption _internalUnselectedStyle();

        ITextContents _tooltipContent();

        /// <summary>
        /// Takes a position as plain x and y numbers, not an IPoint2.
        /// </summary>
        ITooltipModel queryRelatedTooltipViewModel(double x, double y);

        IPlotLayoutView _pointLayoutListView();

        IShape _shape();

        ILabelView _createDataLabelView(DataLabelModel dataLabel);

        double _getStyleSymbolSize();

        string _getStyleSymbolShape();

        IColor _getPointColor();

        /// <summary>
        /// Splits one string into a list of lines. How breaks are chosen is left to the
        /// implementation.
        /// </summary>
        List<string> _toLines(string text);

        IStyle2 _calculateStyle(IRenderContext context);

        /// <summary>
        /// Has the same return type as IAggregatableItem.GetItems, and additionalKind below also
        /// mirrors that interface, so a point view can supply the same item data.
        /// </summary>
        Dictionary<string, ChartValue> getItem1();

        IMarkerStyle style { get; }

        SelectionStyleOption selectedStyle { get; }

        SelectionStyleOption unselectedStyle { get; }

        string additionalKind { get; set; }

        bool _isEmptyModel();

        /// <summary>
        /// Takes Aggregate?, so unlike IAggregatableItem's version it can be called without an
        /// aggregate.
        /// </summary>
        ChartValue _getAggregateValue(IDataField field, Aggregate? aggregate);

        /// <summary>
        /// Exposed as methods here, while IAggregatableItem exposes slices and index as properties.
        /// </summary>
        IDataSlice _getDataSlices();

        double _getDataIndex();
    }

    internal interface IStyleColorHolder
    {
        IMarkerStyle style { get; }

        IColor color { get; set; }
    }

    /// <summary>
    /// View for one series. It walks its point views, keeps a series color and legend filter state,
    /// and gives series style options.
    /// </summary>
    internal interface ISeriesView : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IHoverable, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, IAnnotatable, IAnnotationTarget, IAnnotationHost
    {
        IRectangle _rectangle();

        IPlotView _getPlotView();

        bool _isFiltered();

        void _traversePointView<TContext>(Handler2<IPointView2, TContext> handler, TContext context) where TContext : IHitItem;

        void _layout(IChartRenderer renderer, IRectangle rectangle, IRenderContext context);

        IColor _getSeriesColor();

        void _setSeriesColor(IColor color);

        /// <summary>
        /// A read-write property here, whereas IPointView2 uses a
        /// _getLegendFiltered/_setLegendFiltered method pair.
        /// </summary>
        bool _legendFiltered { get; set; }

        SeriesStyleOption _getSeriesStyleOption();

        IGroupingKeyDefinition _getDetailValue();

        IMarkerStyle _getInternalSeriesStyleOption();
    }

    /// <summary>
    /// The same three style members as ISeriesView without any view contracts, so style logic can
    /// depend on this alone.
    /// </summary>
    internal interface ISeriesStyleProvider
    {
        SeriesStyleOption _getSeriesStyleOption();

        IMarkerStyle _getInternalSeriesStyleOption();

        IColor _getSeriesColor();
    }

    /// <summary>
    /// The builder interfaces from here come in pairs. The IInterfaceQueryable form takes its
    /// normal input or nothing, and the "WithXbs" form takes a List&lt;IPlugin&gt; instead.
    /// </summary>
    internal interface IAggregatorBuilder : IInterfaceQueryable
    {
        IAggregator2 _buildAggregator();
    }

    internal interface IAggregatorBuilderWithXbs
    {
        IAggregator2 _buildAggregator(List<IPlugin> plugins);
    }

    internal interface IDataSourceBuilder2 : IInterfaceQueryable
    {
        IDataSourceBuilder _buildDataSourceDefinition(IDataSet dataSet);
    }

    internal interface IDataSourceBuilderWithXbs
    {
        IDataSourceBuilder _buildDataSourceDefinition(IDataSet dataSet, List<IPlugin> plugins);
    }

    /// <summary>
    /// The plain form needs a format string, while the WithXbs form gets only the plugin list.
    /// </summary>
    internal interface IDateParserBuilder : IInterfaceQueryable
    {
        IDateParser buildDateParser(string format);
    }

    internal interface IDateParserBuilderWithXbs
    {
        IDateParser _buildDateParser(List<IPlugin> plugins);
    }

    internal interface ICategoryFilterBuilder : IInterfaceQueryable
    {
        IFilterPolicy build();
    }

    /// <summary>
    /// The plain form is given an IChartOption to build from; the WithXbs form receives plugins
    /// instead.
    /// </summary>
    internal interface IStringWrapPolicyBuilder : IInterfaceQueryable
    {
        IWordWrapper buildStringWrapPolicy(IChartOption option);
    }

    internal interface IStringWrapPolicyBuilderWithXbs
    {
        IWordWrapper _buildStringWrapPolicy(List<IPlugin> plugins);
    }

    /// <summary>
    /// Like ICategoryFilterBuilder, exposes a parameterless build(), here returning an
    /// IValueFormatter.
    /// </summary>
    internal interface IStringFormat : IInterfaceQueryable
    {
        IValueFormatter build();
    }

    internal interface ITextStyleBuilder
    {
        /// <summary>
        /// Combines two styles into one: the given style and a default style.
        /// </summary>
        IStyle2 _buildTextStyle(IStyle2 style, IStyle2 defaultStyle);
    }

    internal interface ILabelTextStylePolicyBuilder : IInterfaceQueryable
    {
        ITextStyleBuilder _buildDataLabelTextStylePolicy(ILabelView labelView);
    }

    /// <summary>
    /// _apply takes no arguments, so whatever view it reorders has to come through its builder,
    /// which receives the coordinate system view.
    /// </summary>
    internal interface IPlotViewOrderPolicy
    {
        void _apply();
    }

    internal interface IPlotViewOrderPolicyBuilder : IInterfaceQueryable
    {
        IPlotViewOrderPolicy _buildPlotViewOrderPolicy(ICoordinateSystemView coordinateSystemView);
    }

    /// <summary>
    /// A data field that can also report the field it came from. toSteps returns a list of step
    /// values between min and max.
    /// </summary>
    internal interface IOriginalFieldSteps : IDataField, IEqualityChecker<IDataField>
    {
        IDataField originalField();

        List<double> toSteps(double min, double max);
    }

    /// <summary>
    /// Generic two-argument predicate over values of one type.
    /// </summary>
    internal delegate bool ValueComparer3<T>(T x, T y);

    internal interface IAxisLineWidthProvider : IView, IInterfaceQueryable, ILayoutable
    {
        double _getAxisLineWidth();
    }

    internal interface IGridLineView : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2
    {
        /// <summary>
        /// Each grid line exposes a tick value. _unvisualizeGridline takes a list of values,
        /// presumably tick values of lines to hide.
        /// </summary>
        double Tick { get; }

        void _unvisualizeGridline(List<double> values);
    }

    /// <summary>
    /// Holds axis views: _add appends one and _clear empties the collection. It also takes part in
    /// layout, hit tests and scrolling.
    /// </summary>
    internal interface IViewCollection : IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IScrollableView, IBoundable, ILayoutable
    {
        void _add(IAxisView axisView);

        void _clear();
    }

    /// <summary>
    /// Data model behind an axis. It takes plain and hierarchical dimensions and keeps a main
    /// domain and a separate overlay domain. It also maps numeric positions back to values, label
    /// keys and label formats.
    /// </summary>
    internal interface IAxisDataModel : IDimensionApplier
    {
        void _reset();

        ValueScaleType _getValueScaleType();

        void _applyHierarchicalDimension(IDimension dimension);

        IDimension[] _getDimensions();

        IMinMax _getDomain();

        void _applyOverlayDomain(IMinMax domain);

        IMinMax _getOverlayDomain();

        /// <summary>
        /// Resolves a token string against a list of keys. The same signature appears on IAxisView.
        /// </summary>
        ChartValue _getTokenValue(string token, List<ChartValue> keys);

        ChartValue _getDimensionValue(double value);

        List<ChartValue> _getLabelKeys(double value);

        string _getLabelFormat(List<ChartValue> keys);
    }

    /// <summary>
    /// Single-method contract shared by IAxisDataModel and IAxisView, so one caller can apply a
    /// dimension to either.
    /// </summary>
    internal interface IDimensionApplier
    {
        void _applyDimension(IDimension dimension);
    }

    /// <summary>
    /// An axis label that is also a tree node. It carries the key list for its level and lets its
    /// parent be set, for hierarchical axis labels.
    /// </summary>
    internal interface ITreeLevelNode : IAxisLabelView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IRotatableLabelView, ITextLabelView, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, ILabelModel, ITreeNode<ITreeLevelNode>
    {
        List<ChartValue> _keys { get; }

        void _setParent(ITreeLevelNode parent);
    }

    /// <summary>
    /// View for one axis label. It holds its value and text, an optional angle, a location, a
    /// rotated shape and overflow settings, and it measures and lays out its text.
    /// </summary>
    internal interface IAxisLabelView : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IRotatableLabelView, ITextLabelView, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, ILabelModel
    {
        IAxisView _getAxisView();

        ChartValue _value { get; }

        string label { get; }

        /// <summary>
        /// Nullable in both directions, so a label can have no explicit angle. IAxisView._autoAngle
        /// is nullable in the same way.
        /// </summary>
        double? _getTextAngle();

        void _setTextAngle(double? angle);

        IPoint2 _getTextLocation();

        void _setTextLocation(IPoint2 location);

        void _setRotatedRectangle(IRotatedRectShape rectangle);

        ITextView _textView();

        /// <summary>
        /// Measures against an available size and returns an IMeasureResult, then lays out in a
        /// rectangle. ITitleView and IRotatedLabelView use the same measure/layout pair.
        /// </summary>
        IMeasureResult _measure(IChartRenderer renderer, ISize availableSize);

        void _layout(IChartRenderer renderer, IRectangle rectangle, IRenderContext context);

        bool _canLabelWrap(IAxisLabelLayoutPolicy layoutPolicy, IChartRenderer renderer, ISize availableSize);

        /// <summary>
        /// Auto overflow is nullable, while _textOverflow always returns a value.
        /// </summary>
        TextOverflow? _getAutoOverflow();

        void _setAutoOverflow(TextOverflow? overflow);

        TextOverflow _textOverflow();
    }

    /// <summary>
    /// Scale state for an axis. The IScale2 can be replaced, bounds and units are optional, and
    /// ranges, paddings, direction and tick count can each be read and written.
    /// </summary>
    internal interface IAxisScaleModel
    {
        /// <summary>
        /// Settable, so the underlying scale can be swapped. _hasScale lets callers check for one
        /// first.
        /// </summary>
        IScale2 _scale { get; set; }

        double? _maximum { get; }

        double? _minimum { get; }

        double? _majorUnit { get; }

        double? _minorUnit { get; }

        /// <summary>
        /// Nullable in and out, so a missing input can pass through as a missing result.
        /// </summary>
        double? _value(double? value);

        double? _getActualValue(double value);

        double? _getBaseValue();

        List<double> _getRange();

        /// <summary>
        /// Two setters share one signature. The contract does not state how _setRange and
        /// _internalSetRange differ.
        /// </summary>
        void _setRange(List<double> range);

        void _internalSetRange(List<double> range);

        List<double> _getRangePadding();

        void _setRangePadding(List<double> padding);

        List<double> _getDomainPadding();

        void _setDomainPadding(List<double> padding);

        bool _getReversed();

        void _setReversed(bool reversed);

        double? _getTickNumber();

        void _setTickNumber(double? tickNumber);

        List<double> _ticks();

        /// <summary>
        /// The value list is nullable element by element, so missing values can be passed while the
        /// domain is adjusted.
        /// </summary>
        void _adjustScaleDomain(IAxis2 axisOption, List<double?> values);

        bool _hasScale();

        List<ITickValue> _majorTickValueModels();
    }

    /// <summary>
    /// Gives the rotate line as a property together with a tick. IRotateLineHolder gives the same
    /// AngledSegment type through a method.
    /// </summary>
    internal interface IRotateLineProvider : IView, IInterfaceQueryable
    {
        double _tick { get; }

        AngledSegment _rotateLine { get; }
    }

    internal interface ITitleView : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ITextLabelView, IHoverable
    {
        IRectangle _rectangle();

        void _layout(IChartRenderer renderer, IRectangle rectangle, IRenderContext context);

        IMeasureResult _measure(IChartRenderer renderer, ISize availableSize);

        RotatedRectangle _rotatedRectangle();
    }

    internal interface IRotatedLabelView : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ITextLabelView
    {
        IUnitLabel _getOption();

        RotatedRectangle _getRotatedRectangle();

        IMeasureResult _measure(IChartRenderer renderer, ISize availableSize);

        void _layout(IChartRenderer renderer, IRectangle rectangle, IRenderContext context);
    }

    /// <summary>
    /// View for one axis. It owns the scale model, title, grid lines and labels. It measures and
    /// lays out within a rectangle and reports layout shapes, direction, mirroring, origin and
    /// position.
    /// </summary>
    internal interface IAxisView : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IIdentifiableView, IDimensionApplier, IAxisModel, ITickBuilder, ILabelTraversal
    {
        ILayoutContext _getDefinition();

        ICoordinateSystemView _getCoordinateSystemView();

        /// <summary>
        /// Returns IAxisSizeMeasure, which adds separate sizes for lines, labels and title to the
        /// plain measure result.
        /// </summary>
        IAxisSizeMeasure _measure(IChartRenderer renderer, ISize availableSize);

        /// <summary>
        /// Settable, so the axis can be given a different scale model after it is created.
        /// </summary>
        IAxisScaleModel _scaleModel { get; set; }

        double? _autoAngle { get; set; }

        TextOverflow? _autoOverflow { get; set; }

        IRectangle _rectangle();

        /// <summary>
        /// Takes the axis option and the other axis view, so the origin can depend on the other
        /// axis.
        /// </summary>
        void _adjustOrigin(IAxis2 axisOption, IAxisView otherAxisView);

        void _applyHierarchicalDimension(IDimension dimension);

        void _resetAxisDataModel();

        List<IDimension> _getDimensions();

        ChartValue _getTokenValue(string token, List<ChartValue> keys);

        void _applyOverlayDomain(IMinMax domain);

        IMinMax _getOverlayDomain();

        ValueScaleType _getScaleType();

        IScale2 _createAxisScale();

        bool _getExpand();

        void _setExpand(bool expand);

        ITitleView _titleView();

        List<IGridLineView> _majorGridLineViews();

        List<IGridLineView> _minorGridLineViews();

        List<IAxisLabelView> _labelViews();

        List<IAxisValue> _categoryValueViews();

        void _layout(IChartRenderer renderer, IRectangle rectangle, IRenderContext context);

        /// <summary>
        /// includeLabels decides whether label shapes are returned with the others.
        /// _getLayoutLabelShapes returns the label shapes on their own.
        /// </summary>
        List<RotatedRectangle> _getLayoutShapes(bool includeLabels);

        List<RotatedRectangle> _getLayoutLabelShapes();

        string _title();

        /// <summary>
        /// Tri-state: true, false or null.
        /// </summary>
        bool? _getIsForwardDirection();

        void _setIsForwardDirection(bool? isForward);

        bool _isMirror();

        double? _getAcutalOrigin();

        IRectangle _getLabelViewRectangle(IAxisLabelView labelView);

        AxisPosition _position();

        /// <summary>
        /// Nullable, unlike _position, so an axis can have no label position.
        /// </summary>
        AxisPosition? _labels();

        double? _getCorrectAngle();

        List<IAxisPart> _majorTickLabelViews();

        string _getLabelFormat(ChartValue value, List<ChartValue> keys);
    }

    internal interface IAxisSizeMeasure : IMeasureResult
    {
        ISize _linesSize { get; }

        ISize _lablesSize { get; }

        ISize _labelSize { get; }

        ISize _titleSize { get; }
    }

    /// <summary>
    /// Polar axis built on the radial axis. It can be linked to another axis view, and __angles
    /// returns a list of angles for a given axis view.
    /// </summary>
    internal interface IPolarAxisView : IRadialAxisView, IAxisView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IIdentifiableView, IDimensionApplier, IAxisModel, ITickBuilder, ILabelTraversal
    {
        void _setOtherAxisView(IAxisView axisView);

        List<double> __angles(IAxisView axisView);
    }

    /// <summary>
    /// Axis laid out around a center point. It has read-write center, inner radius, radius, sweep,
    /// label height and axis size, plus an optional origin angle and origin radius.
    /// </summary>
    internal interface IRadialAxisView : IAxisView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IIdentifiableView, IDimensionApplier, IAxisModel, ITickBuilder, ILabelTraversal
    {
        double _axisLabelHeight { get; set; }

        double _axisSize { get; set; }

        double CenterX { get; set; }

        double CenterY { get; set; }

        double _innerRadius { get; set; }

        double _radius { get; set; }

        double _sweep { get; set; }

        /// <summary>
        /// The start angle has a degree get/set pair and a separate _startAngle(); the contract
        /// does not state the unit _startAngle uses.
        /// </summary>
        double _getStartAngleDegree();

        void _setStartAngleDegree(double degree);

        double _startAngle();

        double? _getOriginAngle();

        void _setOriginAngle(double? angle);

        double? _getOriginRadius();

        void _setOriginRadius(double? radius);

        double _getRadiusOffset();

        void _setRadiusOffset(double offset);

        double _getAxisLineWidth();

        ISize _measureMaxLabelSize(IChartRenderer renderer);

        /// <summary>
        /// Returns a double from a flag, a length and a label size. The flag selects the radial
        /// case.
        /// </summary>
        double _getAnnoNumber(bool isRadial, double length, ISize labelSize);
    }

    /// <summary>
    /// Exposes the IAxisDataModel behind an axis view.
    /// </summary>
    internal interface IAxisDataView : IAxisView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IIdentifiableView, IDimensionApplier, IAxisModel, ITickBuilder, ILabelTraversal
    {
        IAxisDataModel _getAxisDataModel();
    }

    internal interface IAxisViewTraverser : IInterfaceQueryable
    {
        void _traverseAxisView<TContext>(Handler2<IAxisView, TContext> handler, TContext context) where TContext : IHitItem;
    }

    internal interface IAxisDataModelBuilder : IInterfaceQueryable
    {
        /// <summary>
        /// scaleType is nullable, so the builder can be called without a scale type.
        /// </summary>
        IAxisDataModel build(List<IAliasedFieldDefinition> fields, ValueScaleType? scaleType, IPlugin plugin);
    }

    internal interface IAxisLabelExpandPolicy : IInterfaceQueryable
    {
        IRectangle _expand(ILabelAxisView axisView);
    }

    internal interface IAxisLabelExpandPolicyBuilder : IInterfaceQueryable
    {
        IAxisLabelExpandPolicy _buildAxisLabelExpandPolicy(IAxisView axisView, List<IPlugin> plugins);
    }

    /// <summary>
    /// Layout rules for axis labels. It covers word wrap tests, automatic angle and overflow
    /// choices, a layout count and the separator strings used for wrapping.
    /// </summary>
    internal interface IAxisLabelLayoutPolicy : IInterfaceQueryable
    {
        bool _canWordWrap(string text, double width, IChartRenderer renderer);

        /// <summary>
        /// Takes an optional angle but always returns a number.
        /// </summary>
        double _autoChangeAngle(double? angle);

        double _layoutCount();

        TextOverflow? _autoOverflow(double? angle);

        List<string> _wordWrapSeparators();
    }

    internal interface IAxisLabelLayoutPolicyBuilder : IInterfaceQueryable
    {
        IAxisLabelLayoutPolicy _buildAxisLabelLayoutPolicy(IAxisView axisView, List<IPlugin> plugins);
    }

    internal interface IGridLineDisplayPolicy
    {
        /// <summary>
        /// Decides from an axis position and a render context whether grid lines are shown.
        /// </summary>
        bool _shouldDisplay(AxisPosition position, IRenderContext context);
    }

    internal interface IGridLineDisplayPolicyBuilder : IInterfaceQueryable
    {
        IGridLineDisplayPolicy _buildGridLineDisplayPolicy();
    }

    /// <summary>
    /// Axis line view that reports its own rectangle, a clipping rectangle and a width, beside the
    /// line width from IAxisLineWidthProvider.
    /// </summary>
    internal interface IClippableAxisLineView : IAxisLineWidthProvider, IView, IInterfaceQueryable, ILayoutable
    {
        IRectangle _rectangle();

        IRectangle _getClippingRectangle();

        double _getWidth();
    }

    internal interface IRotateLineHolder : IView, IInterfaceQueryable
    {
        AngledSegment _getRotateLine();
    }

    /// <summary>
    /// Axis view that arranges labels at its sides. It gives suggested and forced sizes, label
    /// measures, overlap and auto angle answers, line position and four margins.
    /// </summary>
    internal interface ILabelAxisView : IAxisView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IIdentifiableView, IDimensionApplier, IAxisModel, ITickBuilder, ILabelTraversal
    {
        /// <summary>
        /// Suggested sizes always return a number, while forced and forced-maximum sizes are
        /// nullable, so callers must handle the case with no forced value.
        /// </summary>
        double _getSuggestHeight(double size);

        double? _getForceMaxHeight(double size);

        double? _getForceHeight(double size);

        double _getSuggestWidth(double size);

        double? _getForceMaxWidth(double size);

        double? _getForceWidth(double size);

        double _getTitleHeight(IChartRenderer renderer, ISize availableSize = null);

        ISize _measureLabelSize(IChartRenderer renderer, ISize availableSize, IAxisPart labelView);

        ISize _measureMaxLabelSize(IChartRenderer renderer, ISize availableSize);

        Position getViewPosition();

        Position getLabelPosition();

        bool _isLabelViewsOverlapped();

        double _getLayoutCount();

        double _autoChangeAngle();

        TextOverflow? _autoChangeOverflow();

        double? _getAxisLinePosition(IChartRenderer renderer);

        /// <summary>
        /// Each margin getter returns a double, but its setter takes double?, so null can be passed
        /// in and only a number comes back.
        /// </summary>
        double _getLeftMargin();

        void _setLeftMargin(double? margin);

        double _getRightMargin();

        void _setRightMargin(double? margin);

        double _getTopMargin();

        void _setTopMargin(double? margin);

        double _getBottomMargin();

        void _setBottomMargin(double? margin);

        IRectangle _plotRect();

        bool _hasOtherSide();

        List<RotatedRectangle> _getLayoutLineShapes();
    }

    /// <summary>
    /// An axis label that can also be a tick value and be given a clipping region.
    /// </summary>
    internal interface ILabelClippingView : IAxisPart, IAxisLabelView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IRotatableLabelView, ITextLabelView, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, ILabelModel, ITickValue
    {
        void _setClipping(IRegion clipping);
    }

    /// <summary>
    /// Label layout done on an axis's behalf. All four methods take the axis view, its label views,
    /// the label layout policy and a renderer; _layout takes a rectangle and a render context
    /// instead of an available size.
    /// </summary>
    internal interface ITickLabelLayoutPolicy
    {
        ISize _calculateMaxLabelSize(IAxisView axisView, List<IAxisPart> labelViews, IAxisLabelLayoutPolicy layoutPolicy, IChartRenderer renderer, ISize availableSize);

        ISize _calculateLabelSize(IAxisView axisView, IAxisPart labelView, IAxisLabelLayoutPolicy layoutPolicy, IChartRenderer renderer, ISize availableSize);

        ISize _measure(IAxisView axisView, List<IAxisPart> labelViews, IAxisLabelLayoutPolicy layoutPolicy, IChartRenderer renderer, ISize availableSize);

        void _layout(IAxisView axisView, List<IAxisPart> labelViews, IAxisLabelLayoutPolicy layoutPolicy, IChartRenderer renderer, IRectangle rectangle, IRenderContext context);
    }

    internal interface ITickLabelLayoutPolicyBuilder : IInterfaceQueryable
    {
        ITickLabelLayoutPolicy _buildTickLabelLayoutPolicy(IAxisView axisView, IPlugin plugin);
    }

    /// <summary>
    /// Tree of values keyed by lists of ChartValue, with post-order and depth-first walks. Each
    /// visited node is an ITreeNodeRange.
    /// </summary>
    internal interface ISortedTree
    {
        void _insert(double value, List<ChartValue> keys);

        void _traversePostOrder(TreeNodeAction<ITreeNodeRange> action);

        void _traverseDFS(TreeNodeAction<ITreeNodeRange> action);
    }

    /// <summary>
    /// Tree node that carries its key list and an AxisRange, and can have its parent set.
    /// </summary>
    internal interface ITreeNodeRange : ITreeNode<ITreeNodeRange>
    {
        List<ChartValue> Keys { get; }

        AxisRange _range { get; }

        void _setParent(ITreeNodeRange parent);
    }

    internal interface IReferenceGroupElementHolder : IInterfaceQueryable
    {
        IGroupNode referenceGroupElement { get; }

        /// <summary>
        /// Takes no arguments; it acts on the group element held here.
        /// </summary>
        void flush();
    }

    /// <summary>
    /// Four independent settable edges, with no width or height members.
    /// </summary>
    internal interface IBoundingBox
    {
        double left { get; set; }

        double top { get; set; }

        double right { get; set; }

        double bottom { get; set; }
    }

    internal interface IInjectable : IInterfaceQueryable
    {
        /// <summary>
        /// Receives a reference line overlay host and a plugin list to attach to.
        /// </summary>
        void inject(CartesianReferenceLineOverlayHost host, List<IPlugin> plugins);
    }

    /// <summary>
    /// Layout root for a plot's point layout, returned by IPointView2._pointLayoutListView.
    /// </summary>
    internal interface IPlotLayoutView : ILayoutRootView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IBoundable, ILayoutable, IIdentifiableView, IDisposableResource
    {
        void _layoutData();
    }

    /// <summary>
    /// One gradient stop: a color string and a numeric stop position.
    /// </summary>
    internal interface IGradientStop : IEqualityChecker<IGradientStop>
    {
        string color { get; set; }

        double stop { get; set; }
    }

    /// <summary>
    /// Each color variant below extends IColor, whose type property lets callers tell variants
    /// apart without type tests.
    /// </summary>
    internal interface ISolidColor : IColor, IEqualityChecker<IColor>
    {
        string color { get; }
    }

    /// <summary>
    /// Linear gradient given by start and end coordinates in the stated GradientUnits, a list of
    /// stops and a degree value.
    /// </summary>
    internal interface ILinearGradient : IColor, IEqualityChecker<IColor>
    {
        GradientUnits gradientUnits { get; }

        double StartX { get; }

        double StartY { get; }

        double EndX { get; }

        double EndY { get; }

        List<IGradientStop> colorStops { get; }

        double degree { get; }
    }

    internal interface IPatternItem : IEqualityChecker<IPatternItem>
    {
        IStyle2 style { get; set; }

        string content { get; set; }
    }

    /// <summary>
    /// The background is itself an IColor, so a pattern's background can be a gradient or another
    /// pattern.
    /// </summary>
    internal interface IPatternColor : IColor, IEqualityChecker<IColor>
    {
        IColor backgroundColor { get; }

        List<IPatternItem> pattern { get; }
    }

    /// <summary>
    /// Radial gradient with a center, a radius, a separate focus point and focus radius, and a list
    /// of stops.
    /// </summary>
    internal interface IRadialGradient : IColor, IEqualityChecker<IColor>
    {
        IPoint2 center { get; }

        double radius { get; }

        IPoint2 focus { get; }

        double focusRadius { get; }

        List<IGradientStop> colorStops { get; }
    }

    internal interface IColor : IEqualityChecker<IColor>
    {
        ColorType type { get; }
    }

    /// <summary>
    /// Width and height are nullable, so an image can be described before its size is known.
    /// </summary>
    internal interface IImageInfo
    {
        string src { get; }

        double? width { get; }

        double? height { get; }
    }

    internal interface IImageInfoBuilder
    {
        /// <summary>
        /// Takes a source string and a waitable loader.
        /// </summary>
        IImageInfo buildImageInfo(string source, IWaitableLoader loader);
    }

    /// <summary>
    /// Affine-style transform matrix. Most operations return void and so change this matrix, while
    /// invert returns an ITransformMatrix.
    /// </summary>
    internal interface ITransformMatrix : ICloneable<ITransformMatrix>
    {
        List<double> values { get; }

        void reset();

        ITransformMatrix invert();

        void transform(ITransformMatrix matrix);

        /// <summary>
        /// y is optional and defaults to null, so a call with only x leaves y for the
        /// implementation to decide; scale has the same shape.
        /// </summary>
        void translate(double x, double? y = default);

        /// <summary>
        /// The center is optional and defaults to null.
        /// </summary>
        void rotate(double angle, IPoint2 center = null);

        void scale(double x, double? y = default);

        void Skew(double x, double y);

        void skewX(double angle);

        void skewY(double angle);

        void shear(double x, double y);

        /// <summary>
        /// An optional result point can be passed in to receive the output instead of a new point
        /// being required.
        /// </summary>
        IPoint2 transformPoint(double x, double y, IPoint2 result = null);
    }

    /// <summary>
    /// Redeclares x and y with setters on top of the read-only point view.
    /// </summary>
    internal interface IPoint2 : ICloneable<IPoint2>, IEqualityChecker<IPoint2>, IReadOnlyPoint
    {
        double x { get; set; }

        double y { get; set; }
    }

    internal interface IReadOnlyPoint
    {
        double x { get; }

        double y { get; }
    }

    /// <summary>
    /// Read-only rectangle with right, bottom and center beside the four base values.
    /// intersectsWith takes a full IRectangle.
    /// </summary>
    internal interface IReadOnlyRectangle
    {
        double left { get; }

        double top { get; }

        double width { get; }

        double height { get; }

        double right { get; }

        double bottom { get; }

        IPoint2 center { get; }

        bool contains(IPoint2 point);

        bool intersectsWith(IRectangle rectangle);
    }

    internal interface IReadOnlySize
    {
        double width { get; }

        double height { get; }
    }

    /// <summary>
    /// Mutable rectangle. inflate and offset return void and so change this instance, while
    /// location and size are read-only.
    /// </summary>
    internal interface IRectangle : ICloneable<IRectangle>, IEqualityChecker<IRectangle>, IReadOnlyRectangle
    {
        double left { get; set; }

        double top { get; set; }

        double width { get; set; }

        double height { get; set; }

        IPoint2 location { get; }

        ISize size { get; }

        void inflate(double x, double y);

        void offset(double x, double y);
    }

    internal interface ISize : ICloneable<ISize>, IEqualityChecker<ISize>, IReadOnlySize
    {
        double width { get; set; }

        double height { get; set; }
    }

    /// <summary>
    /// Every style value is nullable or a string, so a style can leave any attribute unset. fill
    /// and stroke are IColor, but textFill is a string.
    /// </summary>
    internal interface IStyle2
    {
        double? fillOpacity { get; set; }

        IColor fill { get; set; }

        double? strokeOpacity { get; set; }

        IColor stroke { get; set; }

        double? strokeWidth { get; set; }

        string strokeDasharray { get; set; }

        bool? scalingStroke { get; set; }

        string fontSize { get; set; }

        string fontFamily { get; set; }

        string fontWeight { get; set; }

        FontStyle? fontStyle { get; set; }

        double? textOpacity { get; set; }

        string textFill { get; set; }

        bool? textOverline { get; set; }

        bool? textLineThrough { get; set; }

        bool? textUnderline { get; set; }

        TextWritingMode? textWritingMode { get; set; }
    }

    /// <summary>
    /// Point test on plain coordinates, which the region interfaces below also implement.
    /// </summary>
    internal interface IHitTestable3
    {
        bool _contains(double x, double y);
    }

    internal interface IHslColor : IColorBase
    {
        double Hue { get; }

        double _saturation { get; }

        double _lightness { get; }
    }

    /// <summary>
    /// Shared base for the RGB and HSL color models. Alpha is settable and _toCss renders the color
    /// as a CSS string.
    /// </summary>
    internal interface IColorBase
    {
        double _alpha { get; set; }

        string _toCss();
    }

    internal interface IRgbColor : IColorBase
    {
        double Red { get; }

        double _green { get; }

        double Blue { get; }
    }

    internal interface IPathBoundBuilder
    {
        /// <summary>
        /// Computes a path's bounds, either plain or after a list of transform matrices is applied.
        /// </summary>
        IRectangle _buildPathBoundRectangle(IPath path);

        IRectangle _buildPathBoundRectangleByMatrix(IPath path, List<ITransformMatrix> matrices);
    }

    internal interface IPathBuilder
    {
        IPath _buildPathFromExpression(string expression);

        /// <summary>
        /// commands defaults to null, so a path can be built with no commands.
        /// </summary>
        IPath _buildPath(List<IPathCommand> commands = null);

        IPath _buildRectangle(IPoint2 point1, IPoint2 point2, IPoint2 point3, IPoint2 point4);

        IPath _buildArc(double cx, double cy, double radius, double startAngle, double sweepAngle);

        IPath _buildDonutSegment(double cx, double cy, double innerRadius, double outerRadius, double startAngle, double sweepAngle);
    }

    /// <summary>
    /// Builds path commands from a string expression or from numbers. Most builders take a relative
    /// flag and the current pen position, which default to false and zero.
    /// </summary>
    internal interface IPathCommandBuilder
    {
        List<IPathCommand> _buildPathCommands(string expression);

        IMoveToPathCommand _buildMoveToPathCommand(double x, double y, bool relative = false, double currentX = 0, double currentY = 0);

        ILinePathCommand _buildLineToPathCommand(double x, double y, bool relative = false, double currentX = 0, double currentY = 0);

        /// <summary>
        /// The horizontal form takes only currentX and the vertical form only currentY as the
        /// current position.
        /// </summary>
        ILinePathCommand _buildHorizontalLineToPathCommand(double x, double y, bool relative = false, double currentX = 0);

        ILinePathCommand _buildVerticalLineToPathCommand(double x, double y, bool relative = false, double currentY = 0);

        ICubicCurvePathCommand _buildCurveToPathCommand(double cpx1, double cpy1, double cpx2, double cpy2, double x, double y, bool relative = false, double currentX = 0, double currentY = 0);

        /// <summary>
        /// The smooth forms need the previous command and the current position, with no defaults.
        /// </summary>
        ICubicCurvePathCommand _buildSmoothCurveToPathCommand(double cpx2, double cpy2, double x, double y, IPathCommand previous, double currentX, double currentY, bool relative = false);

        IQuadraticCurvePathCommand _buildQuadraticCurveToPathCommand(double cpx, double cpy, double x, double y, bool relative = false, double currentX = 0, double currentY = 0);

        IQuadraticCurvePathCommand _buildSmoothQuadraticCurveToPathCommand(double x, double y, IPathCommand previous, double currentX, double currentY, bool relative = false);

        /// <summary>
        /// Arc flags are ints, as in SVG path data.
        /// </summary>
        ISvgArcPathCommand _buildSvgArcToPathCommand(double rx, double ry, double rotation, int largeArcFlag, int sweepFlag, double x, double y, bool relative = false, double currentX = 0, double currentY = 0);

        ICanvasArcPathCommand _buildCanvasArcToPathCommand(double cx, double cy, double rx, double ry, double rotation, double startAngle, double sweepAngle, int counterclockwise);

        /// <summary>
        /// Returns the concrete ClosePathCommand type rather than an interface.
        /// </summary>
        ClosePathCommand _buildClosePathCommand();
    }

    internal interface IArcPathCommandBase : IPathCommand, ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
    {
        double rx { get; }

        double ry { get; }

        double rotation { get; }
    }

    internal interface ICanvasArcPathCommand : IArcPathCommandBase, IPathCommand, ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
    {
        double cx { get; }

        double cy { get; }

        double startAngle { get; }

        double sweepAngle { get; }

        int counterclockwise { get; }
    }

    internal interface ISvgArcPathCommand : IArcPathCommandBase, IPathCommand, ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
    {
        int largeArcFlag { get; }

        int sweepFlag { get; }

        double x { get; }

        double y { get; }
    }

    internal interface ICubicCurvePathCommand : IPathCommand, ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
    {
        double cpx1 { get; }

        double cpy1 { get; }

        double cpx2 { get; }

        double cpy2 { get; }

        double x { get; }

        double y { get; }
    }

    internal interface ILinePathCommand : IPathCommand, ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
    {
        double x { get; }

        double y { get; }
    }

    internal interface IMoveToPathCommand : IPathCommand, ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
    {
        double x { get; }

        double y { get; }
    }

    internal interface IQuadraticCurvePathCommand : IPathCommand, ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
    {
        double cpx { get; }

        double cpy { get; }

        double x { get; }

        double y { get; }
    }

    /// <summary>
    /// Base for all path commands; type tells callers which command interface a command implements.
    /// </summary>
    internal interface IPathCommand : ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
    {
        PathCommandType type { get; }
    }

    /// <summary>
    /// A path holds both a string expression and the parsed command list.
    /// </summary>
    internal interface IPath : IEqualityChecker<IPath>
    {
        string expression { get; }

        List<IPathCommand> commands { get; }
    }

    internal interface IPathExpression : IPath, IEqualityChecker<IPath>
    {
        string _getExpression();
    }

    internal interface IRegionBuilder
    {
        /// <summary>
        /// All rectangle and ellipse arguments are nullable, so a region can be built without some
        /// of them.
        /// </summary>
        IShapeRegion buildRectangleRegion(double? left, double? top, double? width, double? height);

        IShapeRegion buildPathRegion(IPath path);

        IShapeRegion buildEllipseRegion(double? cx, double? cy, double? rx, double? ry);

        IShapeRegion buildPolygonRegion(List<IPoint2> points);

        /// <summary>
        /// Intersection and union each take a list of shape regions.
        /// </summary>
        IShapeRegion buildIntersectionRegion(List<IShapeRegion> regions);

        IShapeRegion buildUnionRegion(List<IShapeRegion> regions);
    }

    internal interface IRegion : IEqualityChecker<IRegion>
    {
        RegionType Type { get; }
    }

    internal interface IEllipseRegion : IShapeRegion, IRegion, IEqualityChecker<IRegion>, IHitTestable3
    {
        double CenterX { get; }

        double CenterY { get; }

        double RadiusX { get; }

        double RadiusY { get; }
    }

    /// <summary>
    /// Group and combined regions share the same shape, a list of child regions.
    /// </summary>
    internal interface IGroupRegion : IShapeRegion, IRegion, IEqualityChecker<IRegion>, IHitTestable3
    {
        List<IRegion> regions { get; }
    }

    internal interface IPathRegion : IShapeRegion, IRegion, IEqualityChecker<IRegion>, IHitTestable3
    {
        IPath Path { get; }
    }

    internal interface IPolygonRegion : IShapeRegion, IRegion, IEqualityChecker<IRegion>, IHitTestable3
    {
        List<IPoint2> points { get; }
    }

    internal interface IRectangleRegion : IShapeRegion, IRegion, IEqualityChecker<IRegion>, IHitTestable3
    {
        double left { get; }

        double top { get; }

        double width { get; }

        double height { get; }
    }

    internal interface ICombinedRegion : IShapeRegion, IRegion, IEqualityChecker<IRegion>, IHitTestable3
    {
        List<IRegion> regions { get; }
    }
}
