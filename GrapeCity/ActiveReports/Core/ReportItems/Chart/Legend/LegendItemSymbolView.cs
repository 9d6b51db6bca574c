/*
 * Legend symbol views for cartesian charts, plus the legend plugin wiring and plot-data selection
 * that go with them. The scatter, text and point-colour symbols each prepare by merging the
 * related series style into their own data-point style, unless the legend's itemized data model
 * matches one legend type taken from an embedded table. They each cache a colour shared by the
 * related point views, and size the symbol from an explicit item size, a series symbol size or the
 * base rule. The line, bar and XY-bar symbols build on these for line strokes and square swatches.
 * LegendLayerPlugin hands out LegendPluginBuilder, which creates LegendViewFactory, which creates
 * the content and item views. PlotDataBuilder picks a category, value or series plot-data builder
 * from the series encodings.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointColorLegendSymbol : ColorLegendSymbolView, ISymbolView, ILegendSymbolView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ILayoutable
    {
        /// <summary>
        /// Lazily filled by _sameColor from the related point views; stays null until first asked
        /// for.
        /// </summary>
        private IColor sameColor;
        public PointColorLegendSymbol(ILegendItemView legendItemView, ILegendSymbolStyleBuilder styleBuilder = null) : base(legendItemView, CartesianLegendSymbolColorBuilder._cartesianLegendSymbolColorBuilder(), styleBuilder)
        {
        }
        /// <summary>
        /// Computes the related point views' colour on the first call and returns the cached value
        /// afterwards; a null result is not cached, so it is recomputed on each later call.
        /// </summary>
        public IColor _sameColor()
        {
            if (sameColor == null)
            {
                sameColor = LegendHelper._getRelatedPointViewsColor(this);
            }
            return sameColor;
        }
        /// <summary>
        /// Merges the related series style into this symbol's data-point style only when the
        /// itemized model does not match the embedded legend type and a related series style
        /// exists; otherwise the data-point style is left as it is.
        /// </summary>
        protected override void MergeSeriesStyle()
        {
            if (!LegendHelper._isType(_legendItemView()._data._getIItemizedLegendDataModel(), new GrapeCity.DataVisualization.Options.LegendType?((GrapeCity.DataVisualization.Options.LegendType)EmbeddedArrays.GetInt(1))))
            {
                SeriesStyleOption seriesStyle = LegendHelper._getRelativedSeriesViewStyle(this);
                if (seriesStyle != null)
                {
                    StyleOptionMerger._mergeDataPointStyleOption(_getDataPointStyleOption(), seriesStyle);
                }
            }
        }
        /// <summary>
        /// An explicit item size always wins, by going to the base rule. Without one, a shown
        /// symbol whose related series style sets symbolSize gets a size scaled from an embedded
        /// constant. Every other case, including a hidden symbol or no series style, also falls
        /// back to the base calculation.
        /// </summary>
        public override ISize _calculateSymbolSize(IChartRenderer renderer)
        {
            if (!_legendItemView()._data.Size.HasValue)
            {
                if (_showSymbol())
                {
                    SeriesStyleOption seriesStyle = LegendHelper._getRelativedSeriesViewStyle(this);
                    if (seriesStyle != null)
                    {
                        if (seriesStyle.symbolSize.HasValue)
                        {
                            return ComputeScaledSymbolSize(renderer, EmbeddedArrays.GetDouble(1));
                        }
                    }
                }
            }
            return base._calculateSymbolSize(renderer);
        }
    }
    internal class LineLegendSymbol : ScatterLegendSymbol
    {
        /// <summary>
        /// The showSymbol value given to the constructor, used whenever the series style gives no
        /// override.
        /// </summary>
        private readonly bool defaultShowSymbol;
        /// <summary>
        /// Set during OnPrepare from the series style's symbols flag; null means no override.
        /// </summary>
        private bool? symbolsOverride;
        public LineLegendSymbol(ILegendItemView legendItemView, bool showSymbol) : base(legendItemView, CartesianLineLegendSymbolStyleBuilder._cartesianLineLegendSymbolStyleBuilder())
        {
            defaultShowSymbol = showSymbol;
        }
        /// <summary>
        /// Returns the series override when OnPrepare found one, else the constructor default; e.g.
        /// default true with a series symbols value of false gives false.
        /// </summary>
        public override bool _showSymbol()
        {
            if (!symbolsOverride.HasValue)
            {
                return defaultShowSymbol;
            }
            return symbolsOverride.Value;
        }
        /// <summary>
        /// Clearing the override first stops a value from an earlier preparation from surviving
        /// when the series style is now missing or the legend type check skips the merge.
        /// </summary>
        protected override void OnPrepare()
        {
            symbolsOverride = default(bool?);
            if (!LegendHelper._isType(_legendItemView()._data._getIItemizedLegendDataModel(), new GrapeCity.DataVisualization.Options.LegendType?((GrapeCity.DataVisualization.Options.LegendType)EmbeddedArrays.GetInt(1))))
            {
                SeriesStyleOption seriesStyle = LegendHelper._getRelativedSeriesViewStyle(this);
                if (seriesStyle != null)
                {
                    StyleOptionMerger._mergeDataPointStyleOption(_getDataPointStyleOption(), seriesStyle);
                    // Copied as-is, so a null symbols flag in the series style leaves _showSymbol
                    // on the constructor default.
                    symbolsOverride = seriesStyle.symbols;
                }
            }
        }
        /// <summary>
        /// Same rule as the scatter symbol: only a shown symbol with no explicit item size and a
        /// series symbolSize gets the embedded-constant scaled size; all else uses the base
        /// calculation.
        /// </summary>
        public override ISize _calculateSymbolSize(IChartRenderer renderer)
        {
            if (!_legendItemView()._data.Size.HasValue)
            {
                if (_showSymbol())
                {
                    SeriesStyleOption seriesStyle = LegendHelper._getRelativedSeriesViewStyle(this);
                    if (seriesStyle != null)
                    {
                        if (seriesStyle.symbolSize.HasValue)
                        {
                            return ComputeScaledSymbolSize(renderer, EmbeddedArrays.GetDouble(1));
                        }
                    }
                }
            }
            return base._calculateSymbolSize(renderer);
        }
        /// <summary>
        /// Builds a stroke style with only its third argument set, from an embedded integer, then
        /// overlays the builder's legend line style. The cast expects symbolStyleBuilder to
        /// implement ILineLegendSymbolStyleBuilder; any other builder yields null there.
        /// </summary>
        private IStyle2 BuildLineStyle(IRenderContext context)
        {
            IStyle2 lineStyle = StyleBuilder._buildStrokeStyle(default(double?), null, new double?((double)EmbeddedArrays.GetInt(1)), null, default(bool?));
            StyleBuilder._applyStyle(lineStyle, (symbolStyleBuilder as ILineLegendSymbolStyleBuilder)._buildLegendSymbolLineStyle(this, context));
            return lineStyle;
        }
    }
    internal class ScatterLegendSymbol : LegendSymbolView, ISymbolView, ILegendSymbolView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ILayoutable
    {
        private IColor sameColor;
        /// <summary>
        /// A null styleBuilder is replaced by the cartesian scatter style builder, so subclasses
        /// such as LineLegendSymbol can supply their own while plain scatter symbols get the
        /// default.
        /// </summary>
        public ScatterLegendSymbol(ILegendItemView legendItemView, ILegendSymbolStyleBuilder styleBuilder = null) : base(legendItemView, CartesianLegendSymbolColorBuilder._cartesianLegendSymbolColorBuilder(), styleBuilder != null ? styleBuilder : CartesianScatterLegendSymbolStyleBuilder._cartesianScatterLegendSymbolStyleBuilder())
        {
        }
        /// <summary>
        /// Merges the series style into the data-point style only when the legend type check fails
        /// and a related series style is found.
        /// </summary>
        protected override void OnPrepare()
        {
            if (!LegendHelper._isType(_legendItemView()._data._getIItemizedLegendDataModel(), new GrapeCity.DataVisualization.Options.LegendType?((GrapeCity.DataVisualization.Options.LegendType)EmbeddedArrays.GetInt(1))))
            {
                SeriesStyleOption seriesStyle = LegendHelper._getRelativedSeriesViewStyle(this);
                if (seriesStyle != null)
                {
                    StyleOptionMerger._mergeDataPointStyleOption(_getDataPointStyleOption(), seriesStyle);
                }
            }
        }
        /// <summary>
        /// Lazy cache of the related point views' colour; a null result is looked up again on the
        /// next call.
        /// </summary>
        public IColor _sameColor()
        {
            if (sameColor == null)
            {
                sameColor = LegendHelper._getRelatedPointViewsColor(this);
            }
            return sameColor;
        }
        /// <summary>
        /// Gives the embedded-constant scaled size only for a shown symbol with no explicit item
        /// size whose series style sets symbolSize; otherwise defers to the base calculation.
        /// </summary>
        public override ISize _calculateSymbolSize(IChartRenderer renderer)
        {
            if (!_legendItemView()._data.Size.HasValue)
            {
                if (_showSymbol())
                {
                    SeriesStyleOption seriesStyle = LegendHelper._getRelativedSeriesViewStyle(this);
                    if (seriesStyle != null)
                    {
                        if (seriesStyle.symbolSize.HasValue)
                        {
                            return ComputeScaledSymbolSize(renderer, EmbeddedArrays.GetDouble(1));
                        }
                    }
                }
            }
            return base._calculateSymbolSize(renderer);
        }
    }
    internal class BarLegendSymbol : PointLegendSymbolView
    {
        public BarLegendSymbol(ILegendItemView legendItemView, bool showSymbol) : base(legendItemView, showSymbol)
        {
        }
        /// <summary>
        /// A shown symbol is drawn by the base point symbol. Otherwise a square swatch with the
        /// bar's rectangle style and the legend quadrangle style is drawn instead.
        /// </summary>
        public override void _render(IChartRenderer renderer, IRenderContext context)
        {
            if (_showSymbol())
            {
                base._render(renderer, context);
            }
            else
            {
                IRectangle rectangle = _getRectangle();
                // The square uses the shorter side of the item rectangle; e.g. a 20 by 12
                // rectangle gives a 12 by 12 swatch.
                double side = rectangle.width < rectangle.height ? rectangle.width : rectangle.height;
                // The left edge comes from the rectangle's left and right edges and the side, each
                // divided by the same embedded constant, and the top is the rectangle's top.
                IRectangle symbolRectangle = GeometryFactory.buildRectangle((rectangle.right + rectangle.left) / EmbeddedArrays.GetDouble(24) - side / EmbeddedArrays.GetDouble(24), rectangle.top, side, side);
                // Each shape returned for the bordered rectangle is drawn in order against the
                // renderer.
                foreach (IGraphicsShape shape in RectangleBorderBuilder._buildRectangleWithBorder(symbolRectangle, BuildRectangleStyle(context), LegendHelper._getQuadrangleStyle(this, HasSelection())))
                {
                    shape.Draw(renderer);
                }
            }
        }
    }
    internal class XyBarLegendSymbol : PointColorLegendSymbol
    {
        public XyBarLegendSymbol(ILegendItemView legendItemView) : base(legendItemView, CartesianXyBarLegendSymbolStyleBuilder._cartesianXyBarLegendSymbolStyleBuilder())
        {
        }
        /// <summary>
        /// Always draws a square swatch, sized and placed as in BarLegendSymbol, using the bar
        /// rectangle style.
        /// </summary>
        public override void _render(IChartRenderer renderer, IRenderContext context)
        {
            IRectangle rectangle = _getRectangle();
            double side = rectangle.width < rectangle.height ? rectangle.width : rectangle.height;
            IRectangle symbolRectangle = GeometryFactory.buildRectangle((rectangle.right + rectangle.left) / EmbeddedArrays.GetDouble(24) - side / EmbeddedArrays.GetDouble(24), rectangle.top, side, side);
            QuadrangleStyleOption quadrangleStyle = LegendHelper._getQuadrangleStyle(this, HasSelection());
            // The bar options come from the plot definition's configuration; when they or their
            // border radius are absent, the quadrangle style is kept.
            IFunnelBar barOption = GetPlotDefinition()._getDvConfigOption().bar;
            IBorderRadius borderRadius = barOption != null ? barOption.borderRadius : null;
            if (borderRadius != null)
            {
                // A non-empty radius in either direction is enough to drop the quadrangle style,
                // so the swatch is drawn with only the bar rectangle style.
                if (!StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.horizontalRadius) || !StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.verticalRadius))
                {
                    quadrangleStyle = null;
                }
            }
            foreach (IGraphicsShape shape in RectangleBorderBuilder._buildRectangleWithBorder(symbolRectangle, BuildBarRectangleStyle(context), quadrangleStyle))
            {
                shape.Draw(renderer);
            }
        }
    }
    internal class TextLegendSymbol : LegendSymbolView, ISymbolView, ILegendSymbolView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ILayoutable
    {
        /// <summary>
        /// Fixed at construction; unlike LineLegendSymbol, no series style can override it.
        /// </summary>
        private readonly bool showSymbol;
        private IColor sameColor;
        /// <summary>
        /// Public constant; ScaleFontSize does not read it and takes its default from the embedded
        /// table instead.
        /// </summary>
        public const double __baseFontSize = 14d;
        public TextLegendSymbol(ILegendItemView legendItemView, bool showSymbol) : base(legendItemView, CartesianLegendSymbolColorBuilder._cartesianLegendSymbolColorBuilder(), TextLegendSymbolStyleBuilder._textLegendSymbolStyleBuilder())
        {
            this.showSymbol = showSymbol;
        }
        public override bool _showSymbol()
        {
            return showSymbol;
        }
        /// <summary>
        /// Same preparation as the scatter symbol: series style merged into the data-point style
        /// unless the legend type check matches or no series style is found.
        /// </summary>
        protected override void OnPrepare()
        {
            if (!LegendHelper._isType(_legendItemView()._data._getIItemizedLegendDataModel(), new GrapeCity.DataVisualization.Options.LegendType?((GrapeCity.DataVisualization.Options.LegendType)EmbeddedArrays.GetInt(1))))
            {
                SeriesStyleOption seriesStyle = LegendHelper._getRelativedSeriesViewStyle(this);
                if (seriesStyle != null)
                {
                    StyleOptionMerger._mergeDataPointStyleOption(_getDataPointStyleOption(), seriesStyle);
                }
            }
        }
        /// <summary>
        /// Lazy cache of the related point views' colour; null results are not kept.
        /// </summary>
        public IColor _sameColor()
        {
            if (sameColor == null)
            {
                sameColor = LegendHelper._getRelatedPointViewsColor(this);
            }
            return sameColor;
        }
        /// <summary>
        /// Parses the given font size, or uses an embedded default when it is null, then adds scale
        /// times an embedded factor and returns the sum as a string.
        /// </summary>
        private string ScaleFontSize(double scale, string fontSize)
        {
            double size = EmbeddedArrays.GetDouble(33);
            if (fontSize != null)
            {
                size = NumberUtil.parseFloat(fontSize);
            }
            return NumberExtensions.toString(size + scale * EmbeddedArrays.GetDouble(24));
        }
        /// <summary>
        /// Order matters here. Without an item size, a shown symbol with a series symbolSize gets
        /// the embedded-constant scaled size. With an item size, that size is scaled directly. Only
        /// when neither applies does the base calculation run.
        /// </summary>
        public override ISize _calculateSymbolSize(IChartRenderer renderer)
        {
            ILegendItemData data = _legendItemView()._data;
            if (!data.Size.HasValue)
            {
                if (_showSymbol())
                {
                    SeriesStyleOption seriesStyle = LegendHelper._getRelativedSeriesViewStyle(this);
                    if (seriesStyle != null)
                    {
                        if (seriesStyle.symbolSize.HasValue)
                        {
                            return ComputeScaledSymbolSize(renderer, EmbeddedArrays.GetDouble(1));
                        }
                    }
                }
            }
            // Unlike the other symbols, an explicit item size is used here rather than passed to
            // the base rule; e.g. an item size of 10 gives ComputeScaledSymbolSize(renderer, 10).
            if (data.Size.HasValue)
            {
                return ComputeScaledSymbolSize(renderer, (double)data.Size.Value);
            }
            return base._calculateSymbolSize(renderer);
        }
        /// <summary>
        /// Reads symbolSize.Value, so the symbol size must already be set before this runs. The
        /// cast expects an ITextLegendSymbolStyleBuilder, which the constructor always supplies.
        /// </summary>
        private IStyle2 BuildTextStyle(IRenderContext context)
        {
            IStyle2 textStyle = (symbolStyleBuilder as ITextLegendSymbolStyleBuilder)._buildLegendSymbolTextStyle(this, context);
            textStyle.fontSize = ScaleFontSize((double)symbolSize.Value, textStyle.fontSize);
            return textStyle;
        }
    }
    /// <summary>
    /// Itemized legend whose content view and per-item views are the standard
    /// ItemizedLegendContentView and LegendItemView.
    /// </summary>
    internal class LegendViewFactory : ItemizedLegend
    {
        public LegendViewFactory(IChartPlot plot, IItemizedLegendDataModel dataModel) : base(plot, dataModel)
        {
        }
        protected override ILegendContentView CreateContentView()
        {
            return new ItemizedLegendContentView(this, GetDataModel());
        }
        /// <summary>
        /// Creates one LegendItemView per legend item data entry, owned by this legend.
        /// </summary>
        protected override ILegendItemView CreateSeriesView(ILegendItemData data)
        {
            return new LegendItemView(this, data);
        }
    }
    internal class LegendLayerPlugin : LegendLayerPluginBase, ILegendLayerDefinitionBuilder, IInterfaceQueryable, ILegendLayerDefinition, IPluginInfo
    {
        /// <summary>
        /// Ignores the plugin argument and always returns this shared definition.
        /// </summary>
        public ILegendLayerDefinition _buildLegendLayerDefinition(IPlugin plugin)
        {
            return this;
        }
        /// <summary>
        /// Each call returns a new LegendPluginBuilder, so the data legend view is built as
        /// LegendViewFactory.
        /// </summary>
        public override ILegendViewBuilder _getLegendViewBuilder()
        {
            return new LegendPluginBuilder();
        }
        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }
        /// <summary>
        /// Returns this object for exactly two interface names looked up from resources, and null
        /// for any other name.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("", 62922) || interfaceName == ResourceStrings.LookupString("", 59018))
            {
                return this;
            }
            return null;
        }
        /// <summary>
        /// Single shared instance; _buildLegendLayerDefinition returns that same object.
        /// </summary>
        public static readonly LegendLayerPlugin _defaultPlugin = new LegendLayerPlugin();
    }
    internal class LegendPluginBuilder : DefaultLegendViewBuilder
    {
        /// <summary>
        /// Replaces the default data legend with LegendViewFactory for the given plot and model.
        /// </summary>
        protected override ILegendView CreateDataLegendView(IChartPlot plot, IItemizedLegendDataModel dataModel)
        {
            return new LegendViewFactory(plot, dataModel);
        }
    }
    internal class PlotDataBuilder<T0> : IPlotDataBuilder<T0> where T0 : SeriesDefinition
    {
        /// <summary>
        /// A null data source gives null without consulting the definition. A resolved plot data
        /// object is initialised once before return, and a null result is passed through untouched.
        /// </summary>
        public IPlotData _buildPlotData(T0 definition, IDataSource2 dataSource)
        {
            if (dataSource == null)
            {
                return null;
            }
            IPlotData plotData = ResolvePlotData((SeriesDefinition)definition, dataSource);
            if (plotData != null)
            {
                plotData._initialize();
            }
            return plotData;
        }
        /// <summary>
        /// Picks the builder in a fixed order: a cartesian category encoding selects category data;
        /// failing that, value encodings that are all IXFieldEncoding select value data; anything
        /// else falls to series data.
        /// </summary>
        protected IPlotData ResolvePlotData(SeriesDefinition definition, IDataSource2 dataSource)
        {
            PlotContext categoryEncoding = definition._getGenericEncodingsDefinition()._getCartesianCategoryEncodingDefinition();
            if (categoryEncoding != null)
            {
                return CreateCategoryPlotData(definition, categoryEncoding, dataSource);
            }
            IFilterableEncoding[] valueEncodings = definition._getGenericEncodingsDefinition()._getValueEncodingDefinitions();
            if (ArrayExtensions.every<IFilterableEncoding>(valueEncodings, encoding => encoding is IXFieldEncoding))
            {
                return CreateValuePlotData(definition, dataSource);
            }
            return CreateSeriesPlotData(definition, dataSource);
        }
        /// <summary>
        /// Virtual so derived builders can substitute their own category plot data.
        /// </summary>
        protected virtual IPlotData CreateCategoryPlotData(SeriesDefinition definition, PlotContext categoryEncoding, IDataSource2 dataSource)
        {
            return new CategoryBuilder<SeriesDefinition>(definition, dataSource, categoryEncoding);
        }
        protected virtual IPlotData CreateSeriesPlotData(SeriesDefinition definition, IDataSource2 dataSource)
        {
            return new CartesianSeriesBuilder(definition, dataSource);
        }
        protected virtual IPlotData CreateValuePlotData(SeriesDefinition definition, IDataSource2 dataSource)
        {
            return new CartesianSeriesBuilder2(definition, dataSource);
        }
    }
    /// <summary>
    /// Lower and upper Y bounds, either of which may be null.
    /// </summary>
    internal class YRange
    {
        public YRange(double? lowerY, double? upperY)
        {
            this.lowerY = lowerY;
            this.upperY = upperY;
        }
        public double? lowerY { get; set; }
        public double? upperY { get; set; }
    }
    internal abstract class CartesianViewBase<TSeriesModel, TSeriesView, TPlotView> : OverlayViewBase<TSeriesModel, TSeriesView, TPlotView>, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, ItemView where TSeriesModel : IStyled where TSeriesView : IOverlayDefinition where TPlotView : IOverlayView, IDefinitionProvider<TSeriesView>, IDataSource<TSeriesModel>
    {
        protected readonly GroupView groupView;
        protected IView parentView;
        /// <summary>
        /// The parent view is taken once, from the owner's cartesian plot view at construction, and
        /// is not refreshed later.
        /// </summary>
        public CartesianViewBase(TPlotView owner, GroupView groupView) : base(owner)
        {
            this.groupView = groupView;
            parentView = owner._getCartesianPlotView();
        }
        /// <summary>
        /// Asks the owner's cartesian plot view on every call, so a change to axis swapping is seen
        /// at once.
        /// </summary>
        protected bool IsSwapped()
        {
            return _owner._getCartesianPlotView()._getSwapAxes();
        }
        public override IView _getParentView()
        {
            return parentView;
        }
        /// <summary>
        /// True only when exactly one flag is true; e.g. (true, false) gives true, while (true,
        /// true) and (false, false) give false.
        /// </summary>
        protected bool CombineFlags(bool first, bool second)
        {
            if (first == second)
            {
                return 0 != 0;
            }
            return first | second;
        }
        /// <summary>
        /// Delegates to the group view passed to the constructor.
        /// </summary>
        public CartesianGroupView _getCartesianGroupView()
        {
            return groupView._getCartesianGroupView();
        }
        /// <summary>
        /// Casts the owner, so the owner must also implement IOverlayItemView or the cast throws.
        /// </summary>
        public override IOverlayItemView _getOverlayView()
        {
            return (IOverlayItemView)_owner;
        }
    }
}
