/*
 * Declares the internal contracts that the chart code programs against: legend definitions and
 * accessors, data sources, slices and queries, scales and their calculators, hit testing,
 * drawables, annotations and overlays, a small expression syntax tree with its visitor, and the
 * read-only models handed to callers. Nothing here carries an implementation, so each behaviour
 * lives in the implementing classes, and these types fix only signatures and links between types.
 * Many builders and providers take an IPlugin and return the next object in a chain, for example
 * an axis definition feeding an axis view, or a source producing slices that point back at it.
 * Nullable members mark values that may be absent, and callers must check them before arithmetic.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
/// <summary>
/// A legend source that is also an encoding, with one hook that returns its own list of IRuleItem
/// entries for the legend.
/// </summary>
internal interface ILegendProvider : ILabeledEncoding, EncodingDefinition
{
    List<IRuleItem> _getCustomLegendItems();
}
/// <summary>
/// Legend definition that can produce its data model; ILegendDefinitionBuilder below returns this
/// type, and ILegendValuesDefinition extends it.
/// </summary>
internal interface ILegendDefinition2 : ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
{
    ILegend _createDataModel();
}
internal interface ILegendDefinitionBuilder : IInterfaceQueryable
{
    /// <summary>
    /// Built from the plot definition, one field reference and the owning plugin; one call yields
    /// one legend definition for that field.
    /// </summary>
    ILegendDefinition2 _buildLegendDefinition(IPlotDefinition plotDefinition, IFieldRef field, IPlugin plugin);
}
/// <summary>
/// Re-listing ILegendItem and the other bases adds no members, because C# already inherits them
/// through ILegendDefinition2; the only new member is the aggregate encoding accessor.
/// </summary>
internal interface ILegendValuesDefinition : ILegendDefinition2, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
{
    IAggregateEncoding _getValuesNameLegendEncodingDefinition();
}
internal interface ILegendItem : IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
{
    LegendType _legendType { get; }
    /// <summary>
    /// Fully qualified so the name binds to GrapeCity.DataVisualization.Chart.LegendVisualType
    /// whatever the using directives above import.
    /// </summary>
    GrapeCity.DataVisualization.Chart.LegendVisualType _getVisualType();
    string _getTitle();
    string _getFormat();
    ISortOrder _getSortDefinition();
    ILegendOptions _getLegendOption();
    /// <summary>
    /// Pairwise test against another legend item; nothing in the signature makes it symmetric, so
    /// callers should not assume a._canMergeWith(b) equals b._canMergeWith(a).
    /// </summary>
    bool _canMergeWith(ILegendItem other);
}
/// <summary>
/// The five accessor interfaces from here down share one shape: a getter and setter pair on an
/// IView for a single legend attribute.
/// </summary>
internal interface ILegendBackgroundColorAccessor : IView, IInterfaceQueryable
{
    IColor _getLegendBackgroundColor();
    void _setLegendBackgroundColor(IColor color);
}
internal interface ILegendColorAccessor : IView, IInterfaceQueryable
{
    IColor _getLegendColor();
    void _setLegendColor(IColor color);
}
internal interface ILegendLightnessAccessor : IView, IInterfaceQueryable
{
    double? _getLegendLightness();
    /// <summary>
    /// The value is a nullable double, so null is a legal argument and implementations must accept
    /// it; the size setter below follows the same rule.
    /// </summary>
    void _setLegendLightness(double? lightness);
}
internal interface ILegendShapeAccessor : IView, IInterfaceQueryable
{
    string _getLegendShape();
    void _setLegendShape(string shape);
}
internal interface ILegendSizeAccessor : IView, IInterfaceQueryable
{
    double? _getLegendSize();
    void _setLegendSize(double? size);
}
/// <summary>
/// ILegendItemModelBuilder._buildLegendItemDataModels takes this type as its definition argument,
/// so the symbol view factory is reachable when item data models are built.
/// </summary>
internal interface ILegendSymbolProvider : ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
{
    ILegendSymbolViewFactory _legendSymbolViewBuilder { get; }
}
internal interface ILegendRenderer
{
    /// <summary>
    /// Receives the renderer and a list of IPoint2; IAdornerRenderBuilder picks an implementation
    /// from a type string.
    /// </summary>
    void render(IChartRenderer renderer, List<IPoint2> points);
}
internal interface IAdornerRenderBuilder : IInterfaceQueryable
{
    ILegendRenderer buildAdornerRender(string type);
}
/// <summary>
/// Constraints force TPoint to implement IPointCoordinates and THitItem to implement IHitItem;
/// index is a double, matching IHitItem._index, so no cast is needed between them.
/// </summary>
internal delegate void PointAction<TPoint, THitItem>(TPoint point, double index, THitItem hitItem) where TPoint : IPointCoordinates where THitItem : IHitItem;
internal interface IPointCoordinates
{
    /// <summary>
    /// Both coordinates are nullable, so a point may lack an x or a y value and consumers must test
    /// HasValue before computing positions.
    /// </summary>
    double? _getX();
    double? _getY();
}
internal interface ICoordinateSystemLayout2
{
    /// <summary>
    /// Returned by ICoordinateSystemLayoutPolicy._layoutCoordinateSystem, whose policy object
    /// itself comes from ICoordinateSystemViewLayoutPolicyProvider below.
    /// </summary>
    IRectangle _plotLogicRect { get; }
    IRectangle _plotRect { get; }
}
internal interface ICoordinateSystemLayoutPolicy
{
    /// <summary>
    /// Lays out one coordinate system view inside the given rectangle using the renderer and render
    /// context.
    /// </summary>
    ICoordinateSystemLayout2 _layoutCoordinateSystem(IChartRenderer renderer, IRectangle rectangle, IRenderContext context, ICoordinateSystemView view);
}
internal interface ICoordinateSystemViewLayoutPolicyProvider : IInterfaceQueryable
{
    ICoordinateSystemLayoutPolicy _buildCoordinateSystemViewLayoutPolicy(ICoordinateSystemView view, IPlugin plugin);
}
internal interface ITextContent
{
    string Text { get; }
}
internal interface IExtendedDataRow : IBoundValues, IChartElement2, IInterfaceQueryable
{
    /// <summary>
    /// Dictionary keys are unique strings, so storing an existing key replaces its value, and
    /// reading an absent key through the indexer throws KeyNotFoundException; IExtendedPointData
    /// below has the same shape.
    /// </summary>
    Dictionary<string, ChartValue> extends { get; }
}
internal interface IExtendedPointData : IBoundValues, IChartElement2, IInterfaceQueryable
{
    Dictionary<string, ChartValue> extends { get; }
}
internal interface IAggregator2
{
    /// <summary>
    /// Reduces a list of raw objects to one ChartValue for the given Aggregate kind, reading values
    /// through the supplied ChartValue accessor.
    /// </summary>
    ChartValue _aggregate(Aggregate aggregate, List<object> items, IValueAccessor<ChartValue> accessor);
}
/// <summary>
/// A slice that also exposes an items data source, which is both an IDataSource2 and IIndexed with
/// a raw item list.
/// </summary>
internal interface IItemsDataSourceHolder : IDataSlice
{
    IItemsDataSource _itemsDataSource { get; }
}
internal interface IItemsDataSource : IDataSource2, IIndexed
{
    List<object> _items { get; }
}
internal interface IIndexed
{
    List<int> _getIndexes();
    /// <summary>
    /// Takes a whole replacement index list rather than single edits.
    /// </summary>
    void _reIndexes(List<int> indexes);
}
internal interface IGroupingKeyBuilder<TKey>
{
    /// <summary>
    /// Maps any object to a key of the caller-chosen type TKey, so one grouping contract serves
    /// different key types.
    /// </summary>
    TKey _buildGroupingKey(object value);
}
internal interface IValueFilter
{
    bool isValidateValue(ChartValue value);
    /// <summary>
    /// Compares a value with a target under an IConditionConfig; isValidateValue above checks a
    /// single value alone.
    /// </summary>
    bool filter(ChartValue value, ChartValue target, IConditionConfig condition);
}
internal interface IDataSlice
{
    List<int> _indexes { get; }
    IDataSource2 _getDataSource();
    /// <summary>
    /// The length is a double although _indexes holds ints, so code that uses it as a count or
    /// array size must cast.
    /// </summary>
    double _getLength();
    List<object> _getItems();
}
internal interface IDataSource2
{
    IDataSchema _schema { get; }
    IDataSourceBuilder _getDataSourceDefinition();
    /// <summary>
    /// Both bounds default to null (the default of int?), so a call with no arguments passes null
    /// for start and end and leaves the range to the implementation.
    /// </summary>
    IDataSlice _buildDataSlices(int? start = default, int? end = default);
}
/// <summary>
/// Forms a cycle with IDataSource2: a source returns its builder through _getDataSourceDefinition,
/// and the builder creates sources from a data set or an existing slice and creates queries over a
/// source.
/// </summary>
internal interface IDataSourceBuilder
{
    IDataSource2 _buildDataSource(IDataSet dataSet);
    IDataSource2 _buildDataSourceWithSlices(IDataSlice slice);
    IQueryBuilder _buildQuery(IDataSource2 dataSource);
}
internal interface IFilterPolicy : IInterfaceQueryable
{
    bool filter(object value, string expression);
}
/// <summary>
/// Each clause method returns IQueryBuilder, so calls chain, as in
/// select(fields).groupBy(groups).orderBy(sorts).query(); the interface fixes neither clause order
/// nor whether the same instance is returned.
/// </summary>
internal interface IQueryBuilder
{
    IQueryBuilder select(List<DataFieldOptionBase> fields);
    IQueryBuilder groupBy(List<DataGroupDefinition> groups);
    IQueryBuilder orderBy(List<SliceSort> sorts);
    IQueryBuilder filter(List<FilterItem> filters);
    IQueryBuilder aggregate(List<AggregateItem> aggregates);
    QueryPlan query();
}
/// <summary>
/// Groups on one field with an optional DateMode, where IGroupingFieldsDefinition below groups on a
/// list of fields; both inherit sort and filter definitions.
/// </summary>
internal interface IDateGroupingDefinition : ISortFilterDefinition
{
    IDataFieldDefinition _groupingFieldDefinition { get; }
    DateMode? _dateMode { get; }
}
internal interface IGroupingFieldsDefinition : ISortFilterDefinition
{
    List<IDataFieldDefinition> _groupingFieldDefinitions { get; }
}
internal interface ISortFilterDefinition
{
    ISortOrder _sortDefinition { get; }
    IFilterDefinition _filterDefinition { get; }
}
/// <summary>
/// Three date parsing contracts: this one takes text plus an explicit format, IDateStringParser
/// takes text alone, and IDateStringParserProvider hands out an IDateStringParser.
/// </summary>
internal interface IDateParser
{
    ScriptDate parse(string text, string format);
}
internal interface IDateStringParser
{
    ScriptDate _parseDate(string text);
}
internal interface IDateStringParserProvider
{
    IDateStringParser _getDateStringParser();
}
internal interface IAxisValue : IChartElement3, IChartElement2, IInterfaceQueryable, IHitTestable3
{
    ChartValue value { get; }
    List<IPointModel> points { get; }
    void _layout(ShapeBase3 shape);
    double _getTick();
    /// <summary>
    /// The tick is a plain double on both getter and setter, so it has no unset state.
    /// </summary>
    void _setTick(double tick);
}
internal interface IAxisDefinitionBuilder : IInterfaceQueryable
{
    /// <summary>
    /// Returns an ILayoutContext that IAxisViewBuilder.buildAxisView takes as its definition
    /// argument, giving a two-step axis pipeline from definition to view.
    /// </summary>
    ILayoutContext _buildAxisDefinition(ICoordinateSystemDefinition coordinateSystem, IPlotDefinition plotDefinition, IAxis2 axis, IPlugin plugin);
}
internal interface IAxisViewBuilder : IInterfaceQueryable
{
    IAxisView buildAxisView(ICoordinateSystemView view, ILayoutContext definition);
}
internal interface ILegendItemModelBuilder
{
    List<ILegendItemData> _buildLegendItemDataModels(LegendItemsView itemsView, ILegendSymbolProvider definition, IOverlayItemView overlayView);
}
internal interface IDrawable : IHitTestable3
{
    void Draw(IChartRenderer renderer, IRenderContext context);
    /// <summary>
    /// Returns a bool with no arguments; IDrawableCollection._filter is the way to select drawables
    /// by a caller-supplied predicate.
    /// </summary>
    bool _cutOff();
}
internal delegate bool DrawablePredicate(IDrawable drawable);
/// <summary>
/// A collection of drawables with insert and remove operations at both ends, removal of a given
/// item, lookup, predicate filtering and a flush that takes the same renderer and context as
/// IDrawable.Draw.
/// </summary>
internal interface IDrawableCollection : IInterfaceQueryable
{
    void Push(IDrawable drawable);
    void _unshift(IDrawable drawable);
    IDrawable _shift();
    IDrawable Pop();
    void _delete(IDrawable drawable);
    /// <summary>
    /// The position is returned as a double, not an int, so callers indexing a list with it must
    /// cast.
    /// </summary>
    double _indexOf(IDrawable drawable);
    void _flush(IChartRenderer renderer, IRenderContext context);
    List<IDrawable> _filter(DrawablePredicate predicate);
}
internal interface IFilterable<TItem>
{
    /// <summary>
    /// Returns a list of the same item type it receives; the non-generic IFilterable used by
    /// ILegendItemModel.symbol is a distinct type, since C# distinguishes types by arity.
    /// </summary>
    List<TItem> _filter(List<TItem> items);
}
internal interface IPaddingProvider : IInterfaceQueryable
{
    List<double> _xRangePadding();
    List<double> _yRangePadding();
    /// <summary>
    /// Only this member takes a renderer, so any renderer-dependent measurement can enter the
    /// padding only through this call; the two getters return lists of doubles.
    /// </summary>
    void _preparePadding(IChartRenderer renderer);
}
internal delegate void RenderAction();
internal interface IImageInfoProvider
{
    IImageInfo getImageInfo(string source);
}
internal interface ICategoryValuesHolder : IInterfaceQueryable
{
    List<ICategoryValue> categoryValues { get; }
}
internal interface ILabelsProvider : IInterfaceQueryable
{
    List<ILabelModel> labels();
}
internal interface ITitleProvider : IInterfaceQueryable
{
    ITitleModel title();
}
internal interface IGridLinesProvider : IInterfaceQueryable
{
    List<IGridLineModel> gridLines();
}
internal interface IPlotLayout : IInterfaceQueryable
{
    /// <summary>
    /// Both members take the same CartesianPlotView3 and return nothing, so their results are
    /// written into the view or held by the layout object.
    /// </summary>
    void _layout(CartesianPlotView3 view);
    void _percentagewise(CartesianPlotView3 view);
}
internal interface IPlotLayoutBuilder : IInterfaceQueryable
{
    /// <summary>
    /// Unlike most builders here, this one receives a list of plugins rather than a single IPlugin.
    /// </summary>
    IPlotLayout buildPlotLayout(CartesianPlotView3 view, List<IPlugin> plugins);
}
/// <summary>
/// Holds the same value and points pair as IAxisValue, without the layout and tick members.
/// </summary>
internal interface ICategoryValue : IInterfaceQueryable
{
    ChartValue value { get; }
    List<IPointModel> points { get; }
}
/// <summary>
/// Pairs a grouped field definition with its key; IDetailKeyPolicy._containsDetailKey tests such a
/// pair against a list of ChartValue keys.
/// </summary>
internal interface IGroupingKeyDefinition
{
    IGroupedFieldDefinition _definition();
    ChartValue _key();
}
internal interface IRelatedTooltipProvider : IChartElement3, IChartElement2, IInterfaceQueryable
{
    /// <summary>
    /// Looks up a tooltip model from raw x and y coordinates; the returned model can test
    /// containment of an IPoint2 and supply its text as ITextContents.
    /// </summary>
    ITooltipModel queryRelatedTooltipViewModel(double x, double y);
}
internal interface ITooltipModel : IChartElement3, IChartElement2, IInterfaceQueryable
{
    bool contains(IPoint2 point);
    ITextContents _tooltipContent();
}
internal interface IStringifierProvider : IInterfaceQueryable
{
    /// <summary>
    /// Returns a token type and value pair, both settable strings.
    /// </summary>
    IKeyValuePair _stringify();
}
internal interface IKeyValuePair
{
    string TokenType { get; set; }
    string value { get; set; }
}
internal interface IIdentityResolver
{
    bool isIdentityExpression(string expression);
    /// <summary>
    /// Returns object, so callers must cast the result; isIdentityExpression above is the matching
    /// test for an expression string.
    /// </summary>
    object getIdentityValue(string expression);
}
internal interface IValueFormatter
{
    /// <summary>
    /// culture defaults to null, so a two-argument call passes no culture and leaves the choice to
    /// the implementation.
    /// </summary>
    string format(string pattern, ChartValue value, string culture = null);
    /// <summary>
    /// The percentage flag is a nullable bool, giving three states: true, false and null.
    /// </summary>
    string defaultFormat(DataType dataType, bool? percentage);
}
/// <summary>
/// Geometry for donut segments with spacing: each call takes a centre, outer and inner radii, a
/// start angle and a sweep, and the before-space and after-space shape calculations share one
/// parameter list.
/// </summary>
internal interface IDonutGeometry
{
    double _getSpace();
    /// <summary>
    /// A rectangle method sits in the same contract, taking a rectangle and its bounds and
    /// returning a rectangle.
    /// </summary>
    IRectangle _calcTreeMapPointLayoutRectangleWithSpace(IRectangle rectangle, IRectangle bounds);
    IPath _buildDonutSegmentWithSpace(double centerX, double centerY, double outerRadius, double innerRadius, double startAngle, double sweepAngle, IBorderRadius borderRadius);
    IPath _buildDonutSegmentRingWithSpace(double centerX, double centerY, double outerRadius, double innerRadius, double startAngle, double sweepAngle, double ringStart, double ringEnd, IBorderRadius borderRadius);
    IDonutShape _calculateDonutShapeInfoBeforeSpace(double centerX, double centerY, double outerRadius, double innerRadius, double startAngle, double sweepAngle);
    IDonutShape _calculateDonutShapeInfoAfterSpace(double centerX, double centerY, double outerRadius, double innerRadius, double startAngle, double sweepAngle);
    IPoint2 _getPointCoordOnDonutShapeWithSpace(double centerX, double centerY, double outerRadius, double innerRadius, double startAngle, double sweepAngle, double radius, double angle);
}
internal interface IPointSpacePolicyProvider : IInterfaceQueryable
{
    /// <summary>
    /// Builds the donut geometry for one plot view and plugin.
    /// </summary>
    IDonutGeometry _buildPointSpacePolicy(IPlotView plotView, IPlugin plugin);
}
internal interface IWordWrapper
{
    /// <summary>
    /// Wraps text to maxWidth using the render context and a caller-supplied list of separator
    /// strings; the result carries the lines and a canWrap flag.
    /// </summary>
    IWrappedText buildWrappedStrings(IRenderContext2 context, string text, double maxWidth, List<string> separators);
}
internal interface IWrappedText
{
    List<string> lines { get; }
    bool canWrap { get; }
}
internal interface IWordWrapPolicyProvider : IInterfaceQueryable
{
    IWordWrapper wordWrapPolicy { get; }
}
internal interface IPropertyChangeNotifier
{
    void _onPropertyChanged(string propertyName);
}
/// <summary>
/// The sender is typed ObservableObject, not object, so handlers can use its members without a
/// cast.
/// </summary>
internal delegate void PropertyChangedHandler(ObservableObject sender, string propertyName);
internal interface IIndexedAccessor
{
    /// <summary>
    /// Takes a path as a list of segments, where IIndexer below takes one name.
    /// </summary>
    ValueResult Get(List<string> path);
    void Set(List<string> path, object value);
}
internal interface IIndexer : IInterfaceQueryable
{
    /// <summary>
    /// ignoreCase defaults to false, so a one-argument call matches the name case-sensitively only
    /// where the implementation honours the flag.
    /// </summary>
    ValueResult Get(string name, bool ignoreCase = false);
    void Set(string name, object value);
}
internal delegate void ScaleCallback(IScale2 scale);
internal interface IAxisScalePolicyProvider : IInterfaceQueryable
{
    /// <summary>
    /// Returns a ChartSeries3 for an axis and scale type; the four calculator interfaces below
    /// extend ChartSeries3, so any of them can be returned here and passed to IScaleBuilder.build
    /// as scalePolicy.
    /// </summary>
    ChartSeries3 buildAxisScalePolicy(IAxisModel axis, ValueScaleType scaleType);
}
internal interface ILinearScaleCalculator : ChartSeries3, IInterfaceQueryable
{
    IMinMax calculateMinMax(double? min, double? max);
    /// <summary>
    /// Only the linear calculator adds hasCustomMin and hasCustomMax flags beside the nullable
    /// custom bounds; the log, interval and date versions take the nullable bounds alone.
    /// </summary>
    IMinMax calculateCustomMinMax(double? min, double? max, double? customMin, double? customMax, bool hasCustomMin, bool hasCustomMax);
    IMinMax adjustMinMaxByOrigin(double min, double max, double origin);
    double calculateNiceMax(double max, double majorUnit);
    double calculateNiceMin(double min, double majorUnit);
    double calculateMajorUnit(double min, double max);
    /// <summary>
    /// min and max are nullable here while majorUnit and origin are required.
    /// </summary>
    List<double> calculateTicks(double? min, double? max, double majorUnit, double origin);
    IMinMax calculateValueRange(double min, double max);
}
internal interface ILogScaleCalculator : ChartSeries3, IInterfaceQueryable
{
    IMinMax calculateMinMax(double? min, double? max);
    IMinMax calculateCustomMinMax(double? min, double? max, double? customMin, double? customMax);
    IMinMax adjustMinMaxByOrigin(double min, double max, double origin);
    /// <summary>
    /// Unlike the linear calculator's non-null results, the nice bounds here are nullable, so
    /// callers must handle null.
    /// </summary>
    double? calculateNiceMax(double max, double logBase);
    double? calculateNiceMin(double min, double logBase);
    List<double> generateMajorTicks(double min, double max, double majorUnit, double logBase);
    List<double> generateMinorTicks(double min, double max, double minorUnit, double logBase);
    IMinMax calculateValueRange(double min, double max);
}
internal interface IIntervalScaleCalculator : ChartSeries3, IInterfaceQueryable
{
    IMinMax calculateMinMax(double? min, double? max);
    IMinMax calculateCustomMinMax(double? min, double? max, double? customMin, double? customMax);
    IMinMax adjustMinMaxByOrigin(double min, double max, double origin);
    double calculateMajorUnit(double min, double max);
    List<double> generateMajorTicks(double min, double max, double majorUnit);
    List<double> generateMinorTicks(double min, double max, double majorUnit, double minorUnit);
    /// <summary>
    /// Labels are produced separately from major and minor ticks, from the same min, max and
    /// majorUnit.
    /// </summary>
    List<double> generateLabels(double min, double max, double majorUnit);
    IMinMax calculateValueRange(double min, double max);
}
internal interface IDateScaleCalculator : ChartSeries3, IInterfaceQueryable
{
    IMinMax calculateMinMax(double? min, double? max);
    IMinMax calculateCustomMinMax(double? min, double? max, double? customMin, double? customMax);
    IMinMax adjustMinMaxByOrigin(double min, double max, double origin);
    /// <summary>
    /// Date ticks also take an optional DateMode and an optional base value.
    /// </summary>
    List<double> calculateTicks(double min, double max, double majorUnit, DateMode? dateMode, double? baseValue);
    IMinMax calculateValueRange(double min, double max);
}
internal delegate void ScaleValueAction(ScriptDate date);
/// <summary>
/// A delegate that receives another delegate, so the callee decides whether and how often the
/// per-date action runs.
/// </summary>
internal delegate void DelegateAction(ScaleValueAction action);
internal interface IScaleBuilder
{
    /// <summary>
    /// scalePolicy and callback both default to null, so build can run with only an axis and a tick
    /// builder.
    /// </summary>
    IScale2 build(IAxis2 axis, ITickBuilder tickBuilder, ChartSeries3 scalePolicy = null, ScaleCallback callback = null);
}
/// <summary>
/// Domain entries are nullable doubles while range entries are not, so a domain end may be absent
/// but a range end may not.
/// </summary>
internal interface IScale2
{
    ValueScaleType ScaleType { get; }
    List<double> ticks();
    double max();
    double min();
    double niceMax();
    double niceMin();
    double start();
    double end();
    /// <summary>
    /// Maps a nullable input to a nullable output, so null may be passed to it.
    /// </summary>
    double? value(double? input);
    double? _getTickNumber();
    void _setTickNumber(double? tickNumber);
    List<double?> _getDomain();
    void _setDomain(List<double?> domain);
    List<double> _getRange();
    void _setRange(List<double> range);
    /// <summary>
    /// A second range setter beside _setRange with the same parameter type.
    /// </summary>
    void _internalSetRange(List<double> range);
    double _getOrigin();
    void _setOrigin(double origin);
    bool _getReversed();
    void _setReversed(bool reversed);
    double _getMajorUnit();
    /// <summary>
    /// The getter returns a plain double while the setter accepts null.
    /// </summary>
    void _setMajorUnit(double? majorUnit);
    double _getMinorUnit();
    void _setMinorUnit(double minorUnit);
    /// <summary>
    /// Actual major and minor units have their own getter and setter pairs, apart from the
    /// configured units above.
    /// </summary>
    double _getActualMajorUnit();
    void _setActualMajorUnit(double majorUnit);
    double _getActualMinorUnit();
    void _setActualMinorUnit(double minorUnit);
    List<ITickValue> _majorTickValueModels();
    List<double> _getMajorTicks();
    void _setMajorTicks(List<double> ticks);
    List<double> _getMinorTicks();
    void _setMinorTicks(List<double> ticks);
    double _getActualValue(double value);
    IMinMax _valueRange();
    void _refresh();
}
internal interface IMinMax
{
    /// <summary>
    /// Both bounds are nullable and settable, so a calculator can return a range with either end
    /// open.
    /// </summary>
    double? Minimum { get; set; }
    double? Maximum { get; set; }
}
internal interface IDataTicksScale : IScale2
{
    List<double> _dataTicks();
}
/// <summary>
/// Adds domain and range padding lists to a scale.
/// </summary>
internal interface IPaddedScale : IScale2
{
    List<double> _getDomainPadding();
    void _setDomainPadding(List<double> padding);
    List<double> _getRangePadding();
    void _setRangePadding(List<double> padding);
}
internal interface ITickValue
{
    double Tick { get; }
}
internal interface ITickBuilder
{
    ITickValue _buildTickValue(double tick);
    void applyConditionalFormat();
}
/// <summary>
/// Keeps separate nullable date modes for the base, major and minor levels, plus a base value.
/// </summary>
internal interface IDateScale : IScale2
{
    DateMode? _getBaseDateMode();
    void _setBaseDateMode(DateMode? dateMode);
    DateMode? _getMajorDateMode();
    void _setMajorDateMode(DateMode? dateMode);
    DateMode? _getMinorDateMode();
    void _setMinorDateMode(DateMode? dateMode);
    double _getBaseValue();
}
internal interface IColorRangeScale
{
    bool _reversed { get; set; }
    double _getMinimum();
    double _getMaximum();
    List<IGradientStop> _getRange();
    /// <summary>
    /// Domain bounds are nullable, so callers can pass null for either end; _scaleValue maps one
    /// number to one gradient stop.
    /// </summary>
    void _updateDomain(double? min, double? max);
    void _updateRange(List<IGradientStop> range);
    IGradientStop _scaleValue(double value);
    List<IGradientStop> _calculateColorStopsOfRange(double min, double max);
}
internal interface IShapesContainer : IChartElement2, IInterfaceQueryable
{
    List<IShape> shapes { get; }
}
internal interface IRenderable2 : IDisposableResource
{
    /// <summary>
    /// Rendering returns an IChartRenderer, and the interface extends IDisposableResource, so its
    /// lifetime is managed through that contract.
    /// </summary>
    IChartRenderer _render();
}
internal interface ITextSpan
{
    IStyle2 style { get; }
    string Text { get; }
}
internal interface ITextContents
{
    List<ITextSpan> _getTextContents();
}
internal interface IHtmlProvider : IInterfaceQueryable
{
    string Html();
}
internal interface ITrackerRenderable : IHitTestable3
{
    void Draw(IChartRenderer renderer);
}
internal interface ITrackerHitItem : IHitItem
{
    bool _contained { get; set; }
}
internal interface IHitTestable2 : IHitItem
{
    IHitTestResult _hitTestResult { get; set; }
}
internal delegate void Handler2<TSource, TArgs>(TSource source, TArgs args);
/// <summary>
/// Handler3 adds an int index, while IHitItem._index below is a double, so passing one to the other
/// needs a conversion.
/// </summary>
internal delegate void Handler3<TSource, TArgs>(TSource source, TArgs args, int index);
internal interface IHitItem
{
    /// <summary>
    /// Settable cancel flag and index shared by every hit item; tracker, rectangle and
    /// result-bearing variants add one field each.
    /// </summary>
    bool _cancel { get; set; }
    double _index { get; set; }
}
internal interface IRectangleHitItem : IHitItem
{
    IRectangle _rectangle { get; set; }
}
/// <summary>
/// The value wrappers from here down all extend IStringifiable, so each can be formatted through
/// _toString with a format and a culture.
/// </summary>
internal interface IColorValue : IStringifiable, IInterfaceQueryable
{
    IColor value { get; }
}
internal interface IQuantityValue : IStringifiable, IInterfaceQueryable
{
    ChartValue value { get; }
}
internal interface IRangeValue : IStringifiable, IInterfaceQueryable
{
    /// <summary>
    /// The value property returns the interface type itself; IDistanceRange below does the same.
    /// </summary>
    IRangeValue value { get; }
    ScriptDate lower { get; }
    ScriptDate upper { get; }
}
internal interface IDistanceRange : IStringifiable, IInterfaceQueryable
{
    IDistanceRange value { get; }
    double distance { get; }
    double? lower { get; }
    double? upper { get; }
}
/// <summary>
/// Extends the nullable value holder with a nullable previous value.
/// </summary>
internal interface IPreviousValue : IValueHolder2, IStringifiable, IInterfaceQueryable
{
    double? previous { get; }
}
internal interface IValueHolder2 : IStringifiable, IInterfaceQueryable
{
    double? value { get; }
}
internal interface IStringifiable : IInterfaceQueryable
{
    string _toString(string format, string culture);
}
internal interface ILabelModel : IChartElement3, IChartElement2, IInterfaceQueryable
{
    bool hover { get; set; }
    ChartValue value { get; }
    TextStyleOption textStyle { get; }
    List<IChartElement3> relatedModels();
}
internal interface IAxisModel : IChartElement3, IChartElement2, IInterfaceQueryable
{
    double? max { get; }
    double? min { get; }
    double? majorUnit { get; }
    double? minorUnit { get; }
    AxisPosition position { get; }
    AxisType axisType { get; }
}
internal interface ITitleModel : IChartElement3, IChartElement2, IInterfaceQueryable
{
    bool hover { get; set; }
}
internal interface IGridLineModel : IChartElement3, IChartElement2, IInterfaceQueryable
{
    GrapeCity.DataVisualization.Chart.Orientation orientation { get; }
    bool isMajor { get; }
}
internal interface IControlModel : IChartLayoutOptions, IChartElement3, IChartElement2, IInterfaceQueryable
{
    IChartControl control { get; }
}
internal interface IHitTester
{
    void render(IChartRenderer renderer);
    IHitTestResult hitTest(IPoint2 point);
}
/// <summary>
/// The model graph runs plot area to panes to plots to points, and IPointModel points back to its
/// plot, plots and plot area, so callers can navigate both ways.
/// </summary>
internal interface IPlotAreaModel : IChartElement3, IChartElement2, IInterfaceQueryable
{
    int row { get; }
    int column { get; }
    List<ILegendMarker> legends { get; }
    List<IPlotsPaneModel> plotsPanes { get; }
}
internal interface IPlotModel : IChartElement3, IChartElement2, IInterfaceQueryable
{
    IExtendedDataRow PlotData { get; }
    List<object> items { get; }
    List<IPointModel> points { get; }
    /// <summary>
    /// PlotData returns the extended data row with its key-value extension map.
    /// </summary>
    string TypeName { get; }
    PlotConfig3 option { get; }
    List<IOverlayOptionModel> overlays { get; }
}
internal interface IPlotsPaneModel : IChartCommon, IChartElement3, IChartElement2, IInterfaceQueryable
{
    List<IPlotModel> plots { get; }
}
internal interface IPointModel : IChartElement3, IChartElement2, IInterfaceQueryable
{
    IExtendedPointData data { get; }
    Dictionary<string, ChartValue> item { get; }
    List<object> items { get; }
    IMarkerStyle style { get; }
    SelectionStyleOption selectedStyle { get; }
    SelectionStyleOption unselectedStyle { get; }
    ILabelTemplate text { get; }
    TooltipOption tooltip { get; }
    IPlotModel plot { get; }
    List<IPlotModel> plots { get; }
    IPlotAreaModel plotArea { get; }
    ITextElement dataLabel { get; }
    string additionalKind { get; set; }
    bool selected { get; set; }
    bool hover { get; set; }
    /// <summary>
    /// Visibility is a method while selected and hover are settable properties; ISeriesModel below
    /// offers both points and visiblePoints.
    /// </summary>
    bool isVisible();
}
internal interface IShowTrackerProvider : IChartElement3, IChartElement2, IInterfaceQueryable
{
    ITrackerModel _queryRelatedShowTrackerModel(double x, double y);
}
internal interface ISeriesModel : IChartElement3, IChartElement2, IInterfaceQueryable
{
    List<object> items { get; }
    List<IPointModel> points { get; }
    List<IPointModel> visiblePoints { get; }
    IMarkerStyle style { get; }
    IColor color { get; set; }
    bool selected { get; set; }
    bool hover { get; set; }
}
internal interface ITrackerModel : IChartElement3, IChartElement2, IInterfaceQueryable, IHitTestable3
{
    List<ITrackerRenderable> _tracker();
}
internal interface ILegendModel : ILegendMarker, IChartElement3, IChartElement2, IInterfaceQueryable
{
    List<ILegendItemModel> items { get; }
}
internal interface ILegendLabel : IChartElement3, IChartElement2, IInterfaceQueryable
{
    string Text { get; }
}
internal interface ILegendItemModel : IChartElement3, IChartElement2, IInterfaceQueryable
{
    string title { get; }
    double? size { get; }
    IColor color { get; }
    string shape { get; }
    ILegendLabel label { get; }
    IFilterable symbol { get; }
    bool visible { get; set; }
    bool selected { get; set; }
    bool hover { get; set; }
    List<IChartElement3> relatedModels();
}
internal interface ILegendMarker : IChartElement3, IChartElement2, IInterfaceQueryable
{
    string title { get; }
    /// <summary>
    /// The legend kind is a double.
    /// </summary>
    double kind { get; }
}
internal interface ITitledModel : IChartElement3, IChartElement2, IInterfaceQueryable
{
    string title { get; }
}
internal interface IViewRender : IInterfaceQueryable
{
    void _render(IView view, IChartRenderer renderer, IRenderContext context);
}
internal interface IViewRenderBuilder : IInterfaceQueryable
{
    /// <summary>
    /// Chooses a view renderer by type string for a given view and plugin.
    /// </summary>
    IViewRender _buildViewRender(string type, IView view, IPlugin plugin);
}
internal interface IStrictModeOption : IChartOption
{
    /// <summary>
    /// A nullable bool, so strict mode has three states.
    /// </summary>
    bool? _strictMode { get; }
}
internal interface IPositionedShape : IRotatableShape, ITransform2, IEqualityChecker<ITransform2>, ICloneable<ITransform2>
{
    double _getLeft();
    void _setLeft(double left);
    double _getTop();
    void _setTop(double top);
    double _getWidth();
    void _setWidth(double width);
    double _getHeight();
    void _setHeight(double height);
    IPoint2 _getConnectionPoint();
    /// <summary>
    /// Connection and junction points are set from two doubles but read back as an IPoint2.
    /// </summary>
    void _setConnectionPoint(double x, double y);
    IPoint2 _getJunctionPoint();
    void _setJunctionPoint(double x, double y);
    void translate(double dx, double dy);
}
internal interface ILine : ITransform2, IEqualityChecker<ITransform2>, ICloneable<ITransform2>
{
    IPoint2 _getStart();
    IPoint2 _getEnd();
    void _updateLocation(IPoint2 start, IPoint2 end);
}
internal interface ISymbolShape : IPositionedShape, IRotatableShape, ITransform2, IEqualityChecker<ITransform2>, ICloneable<ITransform2>
{
    ISize _getSymbolSize();
    void _setSymbolSize(double width, double height);
    string _getText();
    void _setText(string text);
}
internal interface ITextShape2 : IPositionedShape, IRotatableShape, ITransform2, IEqualityChecker<ITransform2>, ICloneable<ITransform2>
{
    string _getText();
    void _setText(string text);
    /// <summary>
    /// Nullable bool, so the flag may be unset.
    /// </summary>
    bool? _getLerped();
}
internal interface IAnnotation : IHitTestable3, IInterfaceQueryable
{
    ITransform2 _getTransformInfo();
    void _applyCustomStyle(IStyle2 style);
    IAnnotation _clone();
    bool _containStroke(IPoint2 point);
    /// <summary>
    /// Takes a provider whose _queryAttachmentAgent finds an agent by type and target; the agent
    /// then exposes a target filter and an _onAttached callback receiving the overlay view.
    /// </summary>
    IAttachmentAgent BindAgent(IAttachmentAgentProvider provider);
    /// <summary>
    /// Layout and render take the same renderer and context.
    /// </summary>
    void _layout(IChartRenderer renderer, IRenderContext context);
    void _render(IChartRenderer renderer, IRenderContext context);
    double xOffset { get; set; }
    double yOffset { get; set; }
    void _destruct();
}
internal interface IRotatableShape : ITransform2, IEqualityChecker<ITransform2>, ICloneable<ITransform2>
{
    double _getRotation();
    void _setRotation(double rotation);
    double _getScaleX();
    void _setScaleX(double scaleX);
    double _getScaleY();
    void _setScaleY(double scaleY);
    double _getSkewX();
    /// <summary>
    /// Skew has getters only in this contract; rotation and scale have setters as well.
    /// </summary>
    double _getSkewY();
    void Reset();
}
internal interface IAnnotationMatrix : IAnnotation, IHitTestable3, IInterfaceQueryable
{
    void _updateMatrix(ITransformMatrix matrix);
}
internal interface ITransform2 : IEqualityChecker<ITransform2>, ICloneable<ITransform2>
{
    void assign(ITransform2 source);
    /// <summary>
    /// Takes two transforms and a progress value; the signature puts no bound on progress.
    /// </summary>
    void Lerp(ITransform2 from, ITransform2 to, double progress);
}
internal interface IOverlay2 : IOverlayDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IPlotDefinitionProvider, ILegendDefinition
{
    IAnnotation2 _getAnnotationOverlayOption();
}
/// <summary>
/// Linked with IAnnotationOverlayView: each model returns its overlay view, and the view lists its
/// models.
/// </summary>
internal interface IAnnotationOverlayModel : IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter
{
    IAnnotationOverlayView _getAnnotationOverlayView();
    IAnnotation _getAnnotation();
    void _updateAnnotation(IAnnotation annotation);
}
internal interface IAnnotationOverlayView : IOverlayItemView, IView, IInterfaceQueryable, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView
{
    IAnnotation2 _getAnnotationOverlayOption();
    string OptionType();
    List<IAnnotationOverlayModel> _getAnnotationOverlayItemViews();
    IStyle2 _annotationStyle();
}
internal interface IOverlayDefinition : IPluginHost, IPluginObjectProvider, IAxisSource, IPlotDefinitionProvider
{
    IStyled _getOverlayOption();
    OverlayDisplay _getDisplay();
    /// <summary>
    /// Builds an overlay view for a plot view, and the view's _getOverlayDefinition returns an
    /// IOverlayDefinition, closing the loop between definition and view.
    /// </summary>
    IOverlayItemView _buildOverlayView(IPlotView plotView);
}
internal interface IOverlayDefinitionBuilder : IInterfaceQueryable
{
    IOverlayDefinition _buildOverlayDefinition(IPlotDefinition plotDefinition, IChartOption option, IPlugin plugin);
}
internal interface IOverlayItemModel : IChartElement3, IChartElement2, IInterfaceQueryable
{
    IStyle2 style { get; }
    IOverlayOptionModel overlay { get; }
    bool hover { get; set; }
}
internal interface IOverlayOptionModel : IChartElement3, IChartElement2, IInterfaceQueryable
{
    IChartOption option { get; }
}
internal interface IAttachmentAgent
{
    string _type();
    bool _filter(IInterfaceQueryable target);
    void _onAttached(IOverlayView3 view);
}
internal interface IAttachmentAgentProvider
{
    IAttachmentAgent _queryAttachmentAgent(string type, IInterfaceQueryable target);
}
internal interface ILineEndpoints
{
    IPoint2 start { get; set; }
    IPoint2 end { get; set; }
}
internal interface ILayoutPolicy : IInterfaceQueryable
{
    /// <summary>
    /// Combines an inner and an outer rotated rectangle into one result rectangle.
    /// </summary>
    RotatedRectangle layoutWithInnerAndOutterRotateRect(RotatedRectangle inner, RotatedRectangle outer);
}
internal interface IExpression
{
    string _expression { get; }
}
internal interface IPoint : IInterfaceQueryable
{
    double x { get; set; }
    double y { get; set; }
    bool _center();
    string _toString();
    IPoint _clone();
}
internal interface IConditionExpression : IChartItem3
{
    string _condition { get; }
}
internal interface IRuleBuilder
{
    /// <summary>
    /// Turns one expression string into a list of chart items, such as the condition, index and
    /// range items below.
    /// </summary>
    List<IChartItem3> _build(string expression);
}
internal interface IIndexExpression : IChartItem3
{
    double _index { get; }
}
internal interface IRangeExpression : IChartItem3
{
    double? _start { get; }
    /// <summary>
    /// Start, end and step are each nullable, so any of them may be absent.
    /// </summary>
    double? End { get; }
    double? Step { get; }
}
internal interface IExpressionEvaluator2
{
    /// <summary>
    /// Evaluates against a context that resolves property paths to object values, so results need
    /// casting.
    /// </summary>
    object _evaluate(IPointPathContext context);
}
internal interface IPointPathContext : IInterfaceQueryable
{
    object _getPointPathPropertyValue(string path);
}
internal interface ITokenReader
{
    IToken _token();
    /// <summary>
    /// Returns nothing, so the current token is read only through _token; reading a stream means
    /// alternating _token and _nextToken.
    /// </summary>
    void _nextToken();
}
internal interface ITokenParser
{
    ISyntaxNode _parse(string text);
}
internal interface IToken
{
    GrapeCity.DataVisualization.Chart._TokenKind _kind { get; }
    string _text { get; }
}
internal interface IBinaryExpression : ISyntaxNode
{
    ISyntaxNode _leftOperand { get; }
    ISyntaxNode _rightOperand { get; }
}
internal interface IConditionalExpression : ISyntaxNode
{
    ISyntaxNode _condition { get; }
    ISyntaxNode _trueExpression { get; }
    ISyntaxNode _falseExpression { get; }
}
internal interface IElementAccessExpression : ISyntaxNode
{
    ISyntaxNode _expression { get; }
    ISyntaxNode _argumentExpression { get; }
}
internal interface ISyntaxNode
{
    GrapeCity.DataVisualization.Chart.SyntaxTreeKind Kind { get; }
}
internal interface IIdentifierExpression : ISyntaxNode
{
    string Name { get; }
}
internal interface ILiteralExpression : ISyntaxNode
{
    object _value { get; }
}
internal interface IParenthesesExpression : ISyntaxNode
{
    ISyntaxNode _expression { get; }
}
internal interface IPropertyAccessExpression : ISyntaxNode
{
    ISyntaxNode _expression { get; }
    string Name { get; }
}
internal interface ISyntaxVisitor<TResult>
{
    /// <summary>
    /// One visit method per node interface; _visitAt takes the same IIdentifierExpression type as
    /// _visitIdentifier, and _visit takes any ISyntaxNode.
    /// </summary>
    TResult _visitBinary(IBinaryExpression node);
    TResult _visitUnary(IUnaryExpression node);
    TResult _visitConditional(IConditionalExpression node);
    TResult _visitElementAccess(IElementAccessExpression node);
    TResult _visitPropertyAccess(IPropertyAccessExpression node);
    TResult _visitParents(IParenthesesExpression node);
    TResult _visitLiteral(ILiteralExpression node);
    TResult _visitIdentifier(IIdentifierExpression node);
    TResult _visitAt(IIdentifierExpression node);
    TResult _visit(ISyntaxNode node);
}
internal interface IUnaryExpression : ISyntaxNode
{
    ISyntaxNode _operand { get; }
}
internal interface IAnnotationPositionModel : IInterfaceQueryable
{
    AnnotationPosition position { get; }
    Placement placement { get; }
}
internal interface IBoundingRectangleProvider2 : IInterfaceQueryable
{
    IRectangle _getBoundingRectangle();
}
internal interface ILineModel : IInterfaceQueryable
{
    IPoint _start();
    IPoint _end();
}
internal interface IShapeSizeModel : IOverlayItemModel, IChartElement3, IChartElement2, IInterfaceQueryable
{
    double width { get; }
    double height { get; }
    double? angle { get; }
}
internal interface IErrorBarModel : IOverlayItemModel, IChartElement3, IChartElement2, IInterfaceQueryable
{
    /// <summary>
    /// Both error amounts are nullable and settable, so either side may be absent.
    /// </summary>
    double? positive { get; set; }
    double? negative { get; set; }
    ErrorBarOrientation orientation { get; }
}
internal interface IOverlayCollectionModel : IOverlayOptionModel, IChartElement3, IChartElement2, IInterfaceQueryable
{
    List<IOverlayItemModel> overlayItems { get; }
}
internal interface IImageModel : IOverlayItemModel, IChartElement3, IChartElement2, IInterfaceQueryable
{
    double? width { get; }
    double? height { get; }
    double? angle { get; }
    string source { get; }
}
internal interface ITextRangeModel : IOverlayItemModel, IChartElement3, IChartElement2, IInterfaceQueryable
{
    string start { get; }
    /// <summary>
    /// Start and end are both strings.
    /// </summary>
    string EndText { get; }
}
internal interface ISymbolModel : ITextModel, IOverlayItemModel, IChartElement3, IChartElement2, IInterfaceQueryable
{
    /// <summary>
    /// Adds a settable symbol option to the text model.
    /// </summary>
    IShapeOption symbol { get; set; }
}
internal interface ITextModel : IOverlayItemModel, IChartElement3, IChartElement2, IInterfaceQueryable
{
    string text { get; }
    TextStyleOption textStyle { get; }
}
internal interface ISeriesNameModel : IOverlayItemModel, IChartElement3, IChartElement2, IInterfaceQueryable
{
    string seriesName { get; }
}
internal interface ISizedModel : IOverlayItemModel, IChartElement3, IChartElement2, IInterfaceQueryable
{
    double width { get; }
    double height { get; }
    double? angle { get; }
}
internal interface IDetailKeyPolicy : IInterfaceQueryable
{
    /// <summary>
    /// Tests whether a grouping key definition is among a list of ChartValue keys.
    /// </summary>
    bool _containsDetailKey(List<ChartValue> keys, IGroupingKeyDefinition key);
}
internal interface IDetailKeyPolicyProvider : IInterfaceQueryable
{
    IDetailKeyPolicy _buildOverlayDetailKeyPolicy();
}
internal interface IRange2D
{
    double? minX { get; }
    double? maxX { get; }
    double? minY { get; }
    double? maxY { get; }
}
internal interface IRangePolicyProvider : IInterfaceQueryable
{
    IRangeCalculator buildRangePolicy();
}
internal interface IRangeCalculator
{
    /// <summary>
    /// All four bounds default to null, so a call with no arguments passes no bounds and the
    /// result's bounds are nullable too.
    /// </summary>
    IRange2D getOverlayRange(double? minX = default, double? maxX = default, double? minY = default, double? maxY = default);
}
internal interface IOverlayView3 : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter
{
    IOverlayItemView _getOverlayView();
    void _layout(IChartRenderer renderer, IRenderContext context);
    void _initializeStyle();
    /// <summary>
    /// Overlay views expose initialize, style initialization, layout and conditional formatting as
    /// separate calls; the interface does not fix their order.
    /// </summary>
    void initialize();
    void _runConditionalFormatRules();
    bool _hasLegend();
    /// <summary>
    /// Converts the view into its overlay item model.
    /// </summary>
    IOverlayItemModel _toOverlayItemModel();
}
internal interface IOverlayItemView : IView, IInterfaceQueryable, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView
{
    IOverlayDefinition _getOverlayDefinition();
    void _buildOverlayItemViews();
    IColor _getColor();
    void _initializeStyle();
}
internal interface ILayouter : IInterfaceQueryable
{
    /// <summary>
    /// Lays out a plot area model inside a rectangle and returns nothing.
    /// </summary>
    void layouting(IRectangle rectangle, IPlotAreaModel plotArea);
}
internal interface IPlotAreaLayouterProvider : IInterfaceQueryable
{
    ILayouter buildInnterPlotAreaLayouting(IPlugin plugin);
}
internal interface IPlotAreaDefinition2 : ILayoutDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, IValueColorProviderHost, ISymbolDefinitionHost
{
    PlotAreaConfig _plotAreaOption { get; }
    /// <summary>
    /// Creates a plot for the chart view from a type string.
    /// </summary>
    IChartPlot _createView(IChartView chartView, string type);
}
internal interface IPlotAreaDefinitionBuilder : IInterfaceQueryable
{
    /// <summary>
    /// Built from the chart definition, the plot area option and the plot configurations placed in
    /// that area.
    /// </summary>
    IPlotAreaDefinition2 _buildPlotAreaDefinition(IChartDefinition chart, PlotAreaConfig option, List<PlotConfig3> plots);
}
