/*
 * Models itemized chart legend entries and the legend models that own them. LegendItem stores an
 * entry's title, color, option, shape and size, and builds the title from the owner's legend
 * template with the template engine, using a label context to resolve tokens. Subclasses swap in
 * contexts that know the "value" or "start"/"end" tokens. RelatedPointLegendItem finds its chart
 * point views by looking up its data-point key in the owner's bucket map, which
 * DataPointLegendItem holds, and derives plot definitions from those views. Sort values come from
 * a plugin-built policy or from a per-subclass fallback, and the two concrete legends pick range
 * or discrete builders to initialize themselves.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using System.Linq;

    /// <summary>
    /// Base for one legend entry owned by a model of type T0. The owner supplies the definition
    /// that provides the label format, the plugin registry and the symbol view factory. The title
    /// starts as the constructor's itemTitle and may be replaced by _applyOption.
    /// </summary>
    internal abstract class LegendItem<T0> : ILegendItemData, ILegendSymbolData, ILegendItemColor, IInterfaceQueryable where T0 : IItemizedLegendDataModel
    {
        /// <summary>
        /// Filter flag for the entry, set to false by the constructor; the setter stores the value
        /// only when it differs from the current one.
        /// </summary>
        public bool _filtered
        {
            get
            {
                return this.filtered;
            }
            set
            {
                if (this.filtered != value)
                {
                    this.filtered = value;
                }
            }
        }

        public string _shape
        {
            get
            {
                return this.shape;
            }
            set
            {
                this.shape = value;
            }
        }

        public double? Size
        {
            get
            {
                return this.size;
            }
            set
            {
                this.size = value;
            }
        }

        /// <summary>
        /// Each call asks the static factory for a label view builder; subclasses may override to
        /// supply another.
        /// </summary>
        public virtual ILegendItemLabelViewBuilder _getLegendItemLabelViewBuilder()
        {
            return LegendItemLabelViewBuilder._legendItemLabelViewBuilder();
        }

        /// <summary>
        /// The symbol factory is read from the owner's plot definition, so every entry of one owner
        /// gets whatever that definition holds.
        /// </summary>
        public virtual ILegendSymbolViewFactory _getLegendSymbolViewBuilder()
        {
            return this._owner._getDefinition()._getPlotDefinition()._legendSymbolViewBuilder;
        }

        /// <summary>
        /// T0 is constrained to IItemizedLegendDataModel, so this cast cannot fail for a non-null
        /// owner.
        /// </summary>
        public IItemizedLegendDataModel _getIItemizedLegendDataModel()
        {
            return (IItemizedLegendDataModel)this._owner;
        }

        /// <summary>
        /// The base returns a new empty list; RelatedPointLegendItem overrides it to collect
        /// definitions from its point views.
        /// </summary>
        public virtual System.Collections.Generic.List<IPlotDefinition> _relatedPlotDefinition(IChartPlot plot)
        {
            return new System.Collections.Generic.List<IPlotDefinition>();
        }

        /// <summary>
        /// Stored title, also the fallback BuildTitle returns when template evaluation yields null.
        /// </summary>
        public virtual string _title()
        {
            return this.title;
        }

        public ILegendItem2 _getLegendItemOption() => this.option;

        /// <summary>
        /// Stores the option without touching the title, unlike _applyOption.
        /// </summary>
        public void _setOption(ILegendItem2 itemOption)
        {
            this.option = itemOption;
        }

        public IColor _color() => this.color;

        public void _updateColor(IColor newColor)
        {
            if (this.color != newColor)
            {
                this.color = newColor;
            }
        }

        /// <summary>
        /// Read from the owner's definition on each call, so all entries of one owner share the
        /// format; BuildTitle hands it to the label context.
        /// </summary>
        public string _labelFormat()
        {
            return this._owner._getDefinition()._getFormat();
        }

        /// <summary>
        /// Title precedence: a non-null option text wins outright; otherwise the title is built
        /// from the template. A null option leaves the previously stored option in place and still
        /// rebuilds the title, and an option with null text is stored and then the title is
        /// rebuilt.
        /// </summary>
        public virtual void _applyOption(ILegendItem2 itemOption)
        {
            if (itemOption != null)
            {
                this.option = itemOption;
                if (itemOption.text != null)
                {
                    this.title = itemOption.text;
                    return;
                }
            }

            this.title = this.BuildTitle(this);
        }

        /// <summary>
        /// Gets the template, parses it with the default engine and evaluates it against a label
        /// context for the item. A non-null result is flattened by JoinParsedValues; a null result
        /// keeps the current title.
        /// </summary>
        protected virtual string BuildTitle(ILegendItemData item)
        {
            string template = this.GetTemplate(item);
            TemplateSyntaxEngine engine = TemplateSyntaxEngine._defaultSyntaxEngine();
            ITemplateExpression expression = engine.parse(template);
            // The context resolves tokens against the item, with the owner's label format and the
            // formatter given at construction.
            LegendItemLabelContext context = new LegendItemLabelContext(item, item._labelFormat(), this.formatContext);
            List<IPlugin> plugins = null;
            PluginRegistry pluginCollection = this._owner._getDefinition()._pluginCollection;
            // The same context is both the first and the last resolver in the chain; no plugin
            // list is passed, only the owner's plugin registry.
            string result = engine.evaluate(expression, new ChainedValueResolver(context, null, context), plugins, pluginCollection);
            if (result != null)
            {
                return this.JoinParsedValues(result);
            }

            return this._title();
        }

        /// <summary>
        /// Splits the evaluated text into key-value tokens and concatenates just the values in
        /// order, dropping the keys; an empty token list yields "".
        /// </summary>
        protected string JoinParsedValues(string text)
        {
            List<IKeyValuePair> tokens = TemplateToken._parse(text);
            string joined = "";
            foreach (var token in tokens)
            {
                joined = joined + token.value;
            }

            return joined;
        }

        /// <summary>
        /// Uses the owner's legend-option template, or "" when either the options or their template
        /// are null.
        /// </summary>
        protected virtual string GetTemplate(ILegendItemData item)
        {
            ILegendOptions legendOption = item._getIItemizedLegendDataModel()._getLegendOption();
            if (legendOption != null)
            {
                if (legendOption.template != null)
                {
                    return legendOption.template;
                }
            }

            return "";
        }

        /// <summary>
        /// The base entry answers null for every guid.
        /// </summary>
        public IInterfaceQueryable queryInterface(string guid)
        {
            return null;
        }

        /// <summary>
        /// Assigned once by the constructor; the setter is private.
        /// </summary>
        public T0 _owner
        {
            get
            {
                return this.owner;
            }

            private set
            {
                this.owner = value;
            }
        }

        public LegendItem(T0 model, string itemTitle, IValueFormatter formatter)
        {
            this._owner = model;
            this.title = itemTitle;
            this.formatContext = formatter;
            this.filtered = false;
        }

        private string title;
        private IColor color;
        private ILegendItem2 option;
        private bool filtered;
        /// <summary>
        /// Readonly formatter handed to every label context that BuildTitle and its overrides
        /// create.
        /// </summary>
        protected readonly IValueFormatter formatContext;
        private string shape;
        private double? size;
        private T0 owner;
    }

    /// <summary>
    /// Legend model built on ItemsViewBase that also serves as IItemizedLegend. Its key map lets
    /// RelatedPointLegendItem entries find their point views by data-point key.
    /// </summary>
    internal abstract class DataPointLegendItem<T0> : ItemsViewBase<T0>, IItemizedLegend, IItemizedLegendDataModel, ILegend, IInterfaceQueryable, IColorIteratorProvider where T0 : ILegendItem
    {
        /// <summary>
        /// Keyed by the ChartValue that entries produce from _dataPointKey: the raw key for value
        /// entries and a "start|end" string for range entries. Starts empty from the constructor.
        /// </summary>
        public BucketDictionary<ChartValue, List<IPointView2>> _dataPointKeysMap
        {
            get
            {
                return this.dataPointKeysMap;
            }

            private set
            {
                this.dataPointKeysMap = value;
            }
        }

        public DataPointLegendItem(T0 definition)
        : base(definition)
        {
            this._dataPointKeysMap = new BucketDictionary<ChartValue, System.Collections.Generic.List<IPointView2>>();
        }

        /// <summary>
        /// Prefers the color iterator of the definition's plot definition and falls back to the
        /// plot's own iterator when that is null.
        /// </summary>
        public IColorIterator _getColorIterator(IChartPlot plot)
        {
            IColorIterator iterator;
            T0 definition = this.owner;
            iterator = definition._getPlotDefinition()._getColorIterator();
            if (iterator == null)
            {
                iterator = plot._colorIterator;
            }

            return iterator;
        }

        /// <summary>
        /// Returns itself as the itemized legend data model only for this guid and only when
        /// LegendHelper reports a Color legend. Any other guid, or this guid for another legend
        /// type, goes to the base.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string guid)
        {
            if (guid == "ChartLib.I.IItemizedLegendDataModel")
            {
                if (LegendHelper._isType(this, GrapeCity.DataVisualization.Options.LegendType.Color))
                {
                    return this;
                }
            }

            return base.queryInterface(guid);
        }

        private BucketDictionary<ChartValue, List<IPointView2>> dataPointKeysMap;
    }

    /// <summary>
    /// Label context for value entries that resolves only the "value" token.
    /// </summary>
    internal class ValuePointLabelContext : LegendItemLabelContext
    {
        public ValuePointLabelContext(ILegendItemData item, string labelFormat, IValueFormatter formatter)
        : base(item, labelFormat, formatter)
        {
        }

        public ItemizedValuePointLegendItem _itemizedValuePointLegendItem()
        {
            return this.item as ItemizedValuePointLegendItem;
        }

        /// <summary>
        /// A null token, any token other than "value", or a null point value all yield null. The
        /// value is formatted with the context's format field.
        /// </summary>
        public override IStringifiable getTokenValue(string token, string format, double? index = null)
        {
            if (token == null)
            {
                return null;
            }

            if (token == "value")
            {
                ChartValue pointValue = this._itemizedValuePointLegendItem().value;
                if (pointValue != null)
                {
                    return new FormattedValue(pointValue, this.format);
                }
            }

            return null;
        }
    }

    /// <summary>
    /// Legend entry for a single key with an associated value. The key locates point views in the
    /// owner's map; the value feeds the "value" token and the fallback sort value.
    /// </summary>
    internal class ItemizedValuePointLegendItem : RelatedPointLegendItem, IKeyValueLegendItem
    {
        public ChartValue Key
        {
            get
            {
                return this.legendKey;
            }

            private set
            {
                this.legendKey = value;
            }
        }

        public ChartValue value
        {
            get
            {
                return this.legendValue;
            }

            private set
            {
                this.legendValue = value;
            }
        }

        /// <summary>
        /// Same flow as the base BuildTitle, but with ValuePointLabelContext so templates can use
        /// "value". The plugin registry is reached through the item's data model, and a null result
        /// keeps the current title.
        /// </summary>
        protected override string BuildTitle(ILegendItemData item)
        {
            ItemizedValuePointLegendItem valueItem = item as ItemizedValuePointLegendItem;
            ValuePointLabelContext context = new ValuePointLabelContext(valueItem, valueItem._labelFormat(), this.formatContext);
            string template = this.GetTemplate(valueItem);
            {
                TemplateSyntaxEngine engine = TemplateSyntaxEngine._defaultSyntaxEngine();
                ITemplateExpression expression = engine.parse(template);
                List<IPlugin> plugins = null;
                PluginRegistry pluginCollection = item._getIItemizedLegendDataModel()._getDefinition()._pluginCollection;
                string result = engine.evaluate(expression, new ChainedValueResolver(context, null, context), plugins, pluginCollection);
                if (result != null)
                {
                    return this.JoinParsedValues(result);
                }
            }

            return this._title();
        }

        /// <summary>
        /// Drops point views whose model is empty, so _relatedPlotDefinition and other users of
        /// this list ignore them.
        /// </summary>
        public override List<IPointView2> _getRelatedPointViews()
        {
            return ArrayExtensions.filter<IPointView2>(base._getRelatedPointViews(), pointView => !pointView._isEmptyModel());
        }

        public ItemizedValuePointLegendItem(IItemizedLegendDataModel model, string itemTitle, ChartValue key, ChartValue pointValue, IValueFormatter formatter)
        : base(model, itemTitle, formatter)
        {
            this.Key = key;
            this.value = pointValue;
        }

        /// <summary>
        /// The key is used unchanged, so the owner's map must be keyed by the same ChartValue for
        /// lookups to succeed.
        /// </summary>
        public override ChartValue _dataPointKey()
        {
            return ItemizedValuePointLegendItem._generateKey(this.Key);
        }

        public static ChartValue _generateKey(ChartValue key)
        {
            return key;
        }

        /// <summary>
        /// A non-aggregated sort definition falls back to the entry's value.
        /// </summary>
        protected override ChartValue GetFallbackSortValue()
        {
            return this.value;
        }

        private ChartValue legendKey;
        private ChartValue legendValue;
    }

    /// <summary>
    /// Entry tied to chart point views through a data-point key; it derives related plot
    /// definitions and a sort value.
    /// </summary>
    internal abstract class RelatedPointLegendItem : LegendItem<IItemizedLegendDataModel>, IItemizedLegendItem, ILegendItemData, ILegendSymbolData, ILegendItemColor, IInterfaceQueryable, ISortValueProvider
    {
        /// <summary>
        /// Three outcomes. With no sort definition the result is null. With an aggregated
        /// definition, a policy built from the plot-area plugins and the owner's registry supplies
        /// the value, or the result is null if no builder is returned. Any other definition uses
        /// GetFallbackSortValue.
        /// </summary>
        public ChartValue _getSortValue()
        {
            ISortValueBuilder builder;
            ISortOrder sortDefinition = this._owner._getDefinition()._getSortDefinition();
            if (sortDefinition != null)
            {
                if ((object)sortDefinition is IAggregatedSortDefinition)
                {
                    List<IPlugin> plugins = this._owner._getDefinition()._getPlotDefinition()._getPlotAreaOption().plugins;
                    PluginRegistry pluginCollection;
                    builder = LegendBuilders._default()._buildLegendItemSortValuePolicy(plugins, pluginCollection = this._owner._getDefinition()._pluginCollection);
                    if (builder != null)
                    {
                        return builder._buildSortValue(this, sortDefinition);
                    }
                }
                else
                {
                    return this.GetFallbackSortValue();
                }
            }

            return null;
        }

        protected virtual ChartValue GetFallbackSortValue()
        {
            return null;
        }

        /// <summary>
        /// Collects distinct plot definitions in first-seen order; for example, views from plots A,
        /// B, A yield [A, B]. Duplicates are detected with ArrayExtensions.indexOf.
        /// </summary>
        public override List<IPlotDefinition> _relatedPlotDefinition(IChartPlot plot)
        {
            List<IPlotDefinition> definitions = new List<IPlotDefinition>();
            foreach (var pointView in this._getRelatedPointViews())
            {
                IPlotDefinition definition = pointView._getPlotDefinition();
                if (ArrayExtensions.indexOf<IPlotDefinition>(definitions, definition) == -1)
                {
                    ArrayExtensions.Append<IPlotDefinition>(definitions, definition);
                }
            }

            return definitions;
        }

        /// <summary>
        /// Only an owner that implements IItemizedLegend has a key map. A missing key, or an owner
        /// without the map, gives a new empty list.
        /// </summary>
        public virtual List<IPointView2> _getRelatedPointViews()
        {
            if (this._owner is IItemizedLegend)
            {
                List<IPointView2> pointViews = (this._owner as IItemizedLegend)._dataPointKeysMap._get(this._dataPointKey());
                if (pointViews != null)
                {
                    return pointViews;
                }
            }

            return new System.Collections.Generic.List<IPointView2>();
        }

        public abstract ChartValue _dataPointKey();

        public RelatedPointLegendItem(IItemizedLegendDataModel model, string itemTitle, IValueFormatter formatter)
        : base(model, itemTitle, formatter)
        {
        }
    }

    /// <summary>
    /// Label context for range entries that resolves the "start" and "end" tokens and returns null
    /// for every other token.
    /// </summary>
    internal class RangePointLabelContext : LegendItemLabelContext
    {
        public RangePointLabelContext(ILegendItemData item, string labelFormat, IValueFormatter formatter)
        : base(item, labelFormat, formatter)
        {
        }

        public ItemizedRangeLegendItem _itemizedRangePointLegendItem()
        {
            return this.item as ItemizedRangeLegendItem;
        }

        public override IStringifiable getTokenValue(string token, string format, double? index = null)
        {
            if (token == null)
            {
                return null;
            }

            if (token == "start")
            {
                // The double bound is cast to ChartValue before formatting with the context's
                // format.
                return new FormattedValue((ChartValue)this._itemizedRangePointLegendItem().start, this.format);
            }

            if (token == "end")
            {
                return new FormattedValue((ChartValue)this._itemizedRangePointLegendItem().End, this.format);
            }

            return null;
        }
    }

    /// <summary>
    /// Legend entry for a numeric range with an explicit sort value given at construction.
    /// </summary>
    internal class ItemizedRangeLegendItem : RelatedPointLegendItem
    {
        public double start
        {
            get
            {
                return this.startValue;
            }
        }

        public double End
        {
            get
            {
                return this.endValue;
            }
        }

        /// <summary>
        /// When the legend options define ranges, the existing title is returned and the template
        /// is not applied. Otherwise the template is evaluated with the range context, falling back
        /// to the current title on a null result.
        /// </summary>
        protected override string BuildTitle(ILegendItemData item)
        {
            ItemizedRangeLegendItem rangeItem = item as ItemizedRangeLegendItem;
            ILegendOptions legendOption = this._owner._getLegendOption();
            if (legendOption != null)
            {
                if (legendOption.ranges != null)
                {
                    return this._title();
                }
            }

            string template = this.GetTemplate(rangeItem);
            RangePointLabelContext context = new RangePointLabelContext(rangeItem, rangeItem._labelFormat(), this.formatContext);
            {
                TemplateSyntaxEngine engine = TemplateSyntaxEngine._defaultSyntaxEngine();
                ITemplateExpression expression = engine.parse(template);
                List<IPlugin> plugins = null;
                PluginRegistry pluginCollection = item._getIItemizedLegendDataModel()._getDefinition()._pluginCollection;
                string result = engine.evaluate(expression, new ChainedValueResolver(context, null, context), plugins, pluginCollection);
                if (result != null)
                {
                    return this.JoinParsedValues(result);
                }
            }

            return this._title();
        }

        /// <summary>
        /// Same lookup as the base: the legend-option template, or "" when none is set.
        /// </summary>
        protected override string GetTemplate(ILegendItemData item)
        {
            ILegendOptions legendOption = item._getIItemizedLegendDataModel()._getLegendOption();
            if (legendOption != null)
            {
                if (legendOption.template != null)
                {
                    return legendOption.template;
                }
            }

            return "";
        }

        public override ChartValue _dataPointKey()
        {
            return ItemizedRangeLegendItem._generateKey(this.start, this.End);
        }

        /// <summary>
        /// Joins the text of the two bounds with "|". For example, a range from 0 to 10 gives
        /// "0|10" if NumberExtensions renders those numbers as "0" and "10". Lookups in
        /// _getRelatedPointViews succeed only when the owner's map uses the same form.
        /// </summary>
        public static ChartValue _generateKey(double rangeStart, double rangeEnd)
        {
            return (ChartValue)("" + NumberExtensions.toString(rangeStart) + "|" + NumberExtensions.toString(rangeEnd));
        }

        /// <summary>
        /// The fallback sort value is the constructor's itemSortValue, independent of the range
        /// bounds.
        /// </summary>
        protected override ChartValue GetFallbackSortValue()
        {
            return (ChartValue)this.sortValue;
        }

        public ItemizedRangeLegendItem(IItemizedLegendDataModel model, string itemTitle, double rangeStart, double rangeEnd, double itemSortValue, IValueFormatter formatter)
        : base(model, itemTitle, formatter)
        {
            this.startValue = rangeStart;
            this.endValue = rangeEnd;
            this.sortValue = itemSortValue;
        }

        private readonly double startValue;
        private readonly double endValue;
        private readonly double sortValue;
    }

    /// <summary>
    /// Color legend whose initializer is a RangeLegendBuilder over this legend and its encoding.
    /// </summary>
    internal class ColorPlotLegendItem : DataPointLegendItem<IAggregateFieldLegendEncoding>
    {
        public ColorPlotLegendItem(IAggregateFieldLegendEncoding encoding)
        : base(encoding)
        {
        }

        protected override ILegendInitializer CreateInitializer()
        {
            return new RangeLegendBuilder(this, this.owner);
        }
    }

    /// <summary>
    /// Symbol legend initialized by a DiscreteLegendBuilder; it also carries a settable enumerator
    /// of symbol definitions.
    /// </summary>
    internal class SymbolIteratorLegendItem : DataPointLegendItem<IAggregateFieldLegendEncoding>
    {
        public ISymbolDefinitionEnumerator __symbolDefinitionIterator
        {
            get
            {
                return this.symbolDefinitionIterator;
            }

            set
            {
                this.symbolDefinitionIterator = value;
            }
        }

        public SymbolIteratorLegendItem(IAggregateFieldLegendEncoding encoding)
        : base(encoding)
        {
        }

        protected override ILegendInitializer CreateInitializer()
        {
            return new DiscreteLegendBuilder(this, this.owner);
        }

        private ISymbolDefinitionEnumerator symbolDefinitionIterator;
    }
}
