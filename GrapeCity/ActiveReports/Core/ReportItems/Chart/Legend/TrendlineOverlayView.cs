/*
 * Turns each cartesian group into trendline item views. The group's points are cut into slices at
 * the option's detail level, and every slice that passes the plot-kind, detail-key, value-field
 * and point-count filters gets a trendline whose fit model is chosen by matching the option's type
 * string. Each trendline's label comes from the option's label template, evaluated per slice
 * against the plot's plugins and then collapsed into plain text. useData, _initializeStyle,
 * overlayItems and _traverseLabelView all walk the item list that _buildOverlayItemViews fills, so
 * they see the trendlines only after it has run.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TrendlineOverlayView<TPlot, TOption, TSeries> : PlotViewBase<TPlot, TOption, TSeries>, IOverlayView, IOverlayItemView, IView, IInterfaceQueryable, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ITrendlineOwner, ILabelTraversal, IOverlayCollectionModel, IOverlayOptionModel, IRangePolicyProvider
    where TPlot: CartesianPlotView3 where TOption: IChartData where TSeries: IChartSeries, IDataSource<TOption>
    {
        public TrendlineOverlayView(TPlot owner, TSeries series) : base(owner, series)
        {
        }
    
        /// <summary>
        /// Casts the option's detailLevel to int and compares it with the embedded integer at index
        /// 0.
        /// </summary>
        private bool IsDefaultDetailLevel()
        {
            return (int) _getOption().detailLevel == EmbeddedArrays.GetInt(0);
        }
    
        /// <summary>
        /// Builds a stroke style in which only the third argument is set, to the embedded integer
        /// at index 1 as a double; all other arguments are left null.
        /// </summary>
        protected override IStyle2 CreateDefaultStyle()
        {
            return StyleBuilder._buildStrokeStyle(default(System.Nullable<double>), null, new System.Nullable<double>((double) EmbeddedArrays.GetInt(1)), null, default(System.Nullable<bool>));
        }
    
        /// <summary>
        /// The first two exits return the same embedded flag (index 0) and the last returns the
        /// other one (index 1). An option with its own stroke is therefore treated like one at the
        /// default detail level with no label, and every other option gets the index 1 result.
        /// </summary>
        protected virtual bool IsStyleApplicable()
        {
            IChartData option = (IChartData) _getOption();
            if (option.style != null)
            {
                if (option.style.stroke != null)
                {
                    return EmbeddedArrays.GetInt(0) != 0;
                }
            }
            if (IsDefaultDetailLevel())
            {
                if ((option.label == null ? 0 : 1) == 0)
                {
                    return EmbeddedArrays.GetInt(0) != 0;
                }
            }
            return EmbeddedArrays.GetInt(1) != 0;
        }
    
        /// <summary>
        /// Item styles are initialized only when IsStyleApplicable returns true; otherwise the item
        /// views keep whatever style they already carry.
        /// </summary>
        public override void _initializeStyle()
        {
            if (IsStyleApplicable())
            {
                using (System.Collections.Generic.List<ItemView>.Enumerator items = _itemViews().GetEnumerator())
                {
                    while (items.MoveNext())
                    {
                        items.Current._initializeStyle();
                    }
                }
            }
        }
    
        /// <summary>
        /// With no label template this returns null. Otherwise the template is parsed once and
        /// evaluated with a FormatTokenResolver bound to this view, the slice's detail key and
        /// value field, and the owner's string formatting, using the plot's configured plugins and
        /// plugin collection. The result is then split and its pieces joined with no separator. The
        /// raw template is returned only when ResolveExpressionParts gives null.
        /// </summary>
        protected virtual string EvaluateLabelText(PointGroupDescriptor slice)
        {
            string label = _getOption().label;
            if ((label == null ? 0 : 1) == 0)
            {
                return null;
            }
            TemplateSyntaxEngine engine = TemplateSyntaxEngine._defaultSyntaxEngine();
            ITemplateExpression expression = engine.parse(label);
            FormatTokenResolver resolver = new FormatTokenResolver(this, slice._detailKey(), slice._valueField(), _owner._stringFormatting());
            string evaluated = engine.evaluate(expression, resolver, 
            definition._getPlotDefinition()._plotConfigOption.plugins, definition._pluginCollection);
            System.Collections.Generic.List<string> parts = ResolveExpressionParts(evaluated);
            if (parts != null)
            {
                return ArrayExtensions.Join<string>(parts, "");
            }
            return label;
        }
    
        /// <summary>
        /// Splits text on a looked-up separator and replaces each piece with the concatenated
        /// values of the tokens TemplateToken._parse finds in it, dropping their keys. For example,
        /// a piece parsed into tokens with values "a" and "b" becomes "ab". Null text yields a
        /// fresh empty list. The loop starts at the embedded integer at index 0 and steps by the
        /// one at index 1.
        /// </summary>
        protected System.Collections.Generic.List<string> ResolveExpressionParts(string text)
        {
            System.Collections.Generic.List<string> parts = new System.Collections.Generic.List<string>();
            if (text != null)
            {
                parts = StringUtil.split(text, ResourceStrings.LookupString("", 60068));
                for (int index = EmbeddedArrays.GetInt(0); index < parts.Count; index += EmbeddedArrays.GetInt(1))
                {
                    System.Collections.Generic.List<IKeyValuePair> tokens = TemplateToken._parse(ArrayExtensions.Get<string>(parts, index));
                    string joined = "";
                    System.Collections.Generic.List<IKeyValuePair>.Enumerator tokenEnumerator = tokens.GetEnumerator();
                    // The finally block disposes the token enumerator even when reading a token
                    // value throws.
                    try {
                        while (tokenEnumerator.MoveNext())
                        {
                            IKeyValuePair token = tokenEnumerator.Current;
                            joined += token.value;
                        }
                    } finally { tokenEnumerator.Dispose(); }
                    ArrayExtensions.Set(parts, index, joined);
                }
            }
            return parts;
        }
    
        /// <summary>
        /// An option with no field list gets the index 1 flag. With a field list, the result
        /// depends on whether the slice's value field sits at a position below the embedded integer
        /// at index 0. A slice with no value field gets the index 0 flag.
        /// </summary>
        protected virtual bool IsValueFieldMatch(PointGroupDescriptor slice, IFilterableEncoding valueDefinition)
        {
            TOption option = _getOption();
            if ((option.field == null ? 0 : 1) == 0)
            {
                return EmbeddedArrays.GetInt(1) != 0;
            }
            string valueField = slice._valueField();
            if (valueField != null)
            {
                return (ArrayExtensions.indexOf<string>(option.field, valueField) < EmbeddedArrays.GetInt(0) ? 1 : 0) == EmbeddedArrays.GetInt(0);
            }
            return EmbeddedArrays.GetInt(0) != 0;
        }
    
        /// <summary>
        /// For a slice that has a series view, the built-in overlay detail-key resolver is created
        /// from the plot's plugins and asked whether the option's detailKey contains that series
        /// data model's detail value. A slice without a series view gets the index 1 flag instead.
        /// </summary>
        protected bool ContainsDetailKey(PointGroupDescriptor slice)
        {
            if (slice._seriesView() != null)
            {
                IChartData option = (IChartData) _getOption();
                IPlotDefinition plotDefinition = _owner._getPlotDefinition();
                return BuiltInOverlayDetailKeys._buildInOverlayDetailKeys()._overlayDetailKey(plotDefinition._plotConfigOption.plugins, plotDefinition._pluginCollection)._containsDetailKey(option.detailKey, slice._seriesView()._getCartesianSeriesDataModel()._detailValue());
            }
            return EmbeddedArrays.GetInt(1) != 0;
        }
    
        /// <summary>
        /// The filters run in a fixed order and any failing one ends the call without adding
        /// anything: an owner that is a CartesianPlotView2, a detail-key mismatch, a value-field
        /// mismatch, then too few point views. Only after all of them is a trendline created,
        /// labelled and appended to the item list.
        /// </summary>
        protected virtual void AddOverlayLabel(PointGroupDescriptor slice, GroupView group)
        {
            if ((object) _owner is CartesianPlotView2)
            {
                return;
            }
            if ((!ContainsDetailKey(slice) ? 0 : 1) == 0)
            {
                return;
            }
            IFilterableEncoding valueDefinition = group._getCartesianGroupView()._getCartesianGroupDataModel()._yValueDefinition();
            if ((!IsValueFieldMatch(slice, valueDefinition) ? 0 : 1) == 0)
            {
                return;
            }
            if (slice._pointViews().Count > EmbeddedArrays.GetInt(0))
            {
                // CreateTrendlineView returns null for an unrecognised option type, and such a
                // slice is skipped silently.
                ISeriesRenderable trendline = CreateTrendlineView(group, slice, (IChartData) _getOption());
                if (trendline != null)
                {
                    trendline._setLabel(EvaluateLabelText(slice));
                    System.Collections.Generic.List<ItemView> itemViews = _itemViews();
                    // A one-element array whose length is the embedded integer at index 1 and
                    // whose element sits at index 0 carries the single trendline into Append.
                    ItemView[] added = new ItemView[EmbeddedArrays.GetInt(1)];
                    added[EmbeddedArrays.GetInt(0)] = trendline;
                    ArrayExtensions.Append<ItemView>(itemViews, added);
                }
            }
        }
    
        /// <summary>
        /// Tests option.type against looked-up strings in order, and the first match wins. The
        /// first six branches build a TrendlineSeries from a fit model plus the option's forecast.
        /// The last five build a CartesianTrendline with a period-based or parameterless model and
        /// no forecast. An unknown type returns null. The type string must agree with the interface
        /// the option implements. A failed `as` cast yields null, and reading period, intercept,
        /// order or forecast from it throws NullReferenceException. The RegressionOption branch is
        /// the exception, because it reads nothing from the option.
        /// </summary>
        private ISeriesRenderable CreateTrendlineView(GroupView group, PointGroupDescriptor slice, IChartData option)
        {
            if (option.type == ResourceStrings.LookupString("", 63707))
            {
                return new TrendlineSeries<TOption, TSeries, TrendlineOverlayView<TPlot, TOption, TSeries>>(this, group, slice, CreatePowerFit((object) option as ILineSeriesSource), ((object) option as ILineSeriesSource).forecast);
            }
            if (option.type == ResourceStrings.LookupString("", 60140))
            {
                return new TrendlineSeries<TOption, TSeries, TrendlineOverlayView<TPlot, TOption, TSeries>>(this, group, slice, CreateScaledFit((object) option as IBarChartData), ((object) option as IBarChartData).forecast);
            }
            if (option.type == ResourceStrings.LookupString("", 60958))
            {
                return new TrendlineSeries<TOption, TSeries, TrendlineOverlayView<TPlot, TOption, TSeries>>(this, group, slice, CreateExponentialFit((object) option as ILinearTrend), ((object) option as ILinearTrend).forecast);
            }
            if (option.type == ResourceStrings.LookupString("", 57484))
            {
                return new TrendlineSeries<TOption, TSeries, TrendlineOverlayView<TPlot, TOption, TSeries>>(this, group, slice, CreateLinearFit((object) option as IAreaSeriesSource), ((object) option as IAreaSeriesSource).forecast);
            }
            if (option.type == ResourceStrings.LookupString("", 57745))
            {
                return new TrendlineSeries<TOption, TSeries, TrendlineOverlayView<TPlot, TOption, TSeries>>(this, group, slice, CreateRegressionTrendline((object) option as IForecastTrendline), ((object) option as IForecastTrendline).forecast);
            }
            if (option.type == ResourceStrings.LookupString("", 62787))
            {
                return new TrendlineSeries<TOption, TSeries, TrendlineOverlayView<TPlot, TOption, TSeries>>(this, group, slice, CreateLogarithmicFit((object) option as IPolynomialTrend), ((object) option as IPolynomialTrend).forecast);
            }
            if (option.type == ResourceStrings.LookupString("", 57662))
            {
                return new CartesianTrendline<TOption, TSeries, TrendlineOverlayView<TPlot, TOption, TSeries>>(this, group, slice, CreateMovingAverage((object) option as IPieSeriesSource));
            }
            if (option.type == ResourceStrings.LookupString("", 58324))
            {
                return new CartesianTrendline<TOption, TSeries, TrendlineOverlayView<TPlot, TOption, TSeries>>(this, group, slice, CreateXgPeriodSeries((object) option as IMovingAverage));
            }
            if (option.type == ResourceStrings.LookupString("", 61217))
            {
                return new CartesianTrendline<TOption, TSeries, TrendlineOverlayView<TPlot, TOption, TSeries>>(this, group, slice, CreateXrSeries((object) option as RegressionOption));
            }
            if (option.type == ResourceStrings.LookupString("", 57776))
            {
                return new CartesianTrendline<TOption, TSeries, TrendlineOverlayView<TPlot, TOption, TSeries>>(this, group, slice, CreateWeightedMovingAverage((object) option as IScatterChartData));
            }
            if (option.type == ResourceStrings.LookupString("", 62956))
            {
                return new CartesianTrendline<TOption, TSeries, TrendlineOverlayView<TPlot, TOption, TSeries>>(this, group, slice, CreateZmPeriodSeries((object) option as IScatterSeriesSource));
            }
            return null;
        }
    
        /// <summary>
        /// ZmPeriodSeries, XgPeriodSeries, MovingAverage and WeightedMovingAverage each receive
        /// only the option's period.
        /// </summary>
        private ZmPeriodSeries CreateZmPeriodSeries(IScatterSeriesSource option)
        {
            return new ZmPeriodSeries(option.period);
        }
    
        private XgPeriodSeries CreateXgPeriodSeries(IMovingAverage option)
        {
            return new XgPeriodSeries(option.period);
        }
    
        private MovingAverage CreateMovingAverage(IPieSeriesSource option)
        {
            return new MovingAverage(option.period);
        }
    
        private WeightedMovingAverage CreateWeightedMovingAverage(IScatterChartData option)
        {
            return new WeightedMovingAverage(option.period);
        }
    
        /// <summary>
        /// XrSeries, RegressionTrendline2 and LinearFit are built without reading the option at
        /// all.
        /// </summary>
        private XrSeries CreateXrSeries(RegressionOption option)
        {
            return new XrSeries();
        }
    
        private RegressionTrendline2 CreateRegressionTrendline(IForecastTrendline option)
        {
            return new RegressionTrendline2();
        }
    
        /// <summary>
        /// ExponentialFit and PowerFit each receive only the option's intercept.
        /// </summary>
        private ExponentialFit CreateExponentialFit(ILinearTrend option)
        {
            return new ExponentialFit(option.intercept);
        }
    
        private PowerFit CreatePowerFit(ILineSeriesSource option)
        {
            return new PowerFit(option.intercept);
        }
    
        /// <summary>
        /// order is converted to a nullable double, and the second argument is passed as null, not
        /// as an intercept.
        /// </summary>
        private LogarithmicFit CreateLogarithmicFit(IPolynomialTrend option)
        {
            return new LogarithmicFit(new System.Nullable<double>((double) option.order), default(System.Nullable<double>));
        }
    
        /// <summary>
        /// Unlike LogarithmicFit, ScaledFit receives both order and the option's intercept.
        /// </summary>
        private ScaledFit CreateScaledFit(IBarChartData option)
        {
            return new ScaledFit(new System.Nullable<double>(option.order), option.intercept);
        }
    
        private LinearFit CreateLinearFit(IAreaSeriesSource option)
        {
            return new LinearFit();
        }
    
        /// <summary>
        /// Slices the group's cartesian view at the option's detailLevel, passing the embedded flag
        /// at index 1 as the third argument.
        /// </summary>
        protected virtual System.Collections.Generic.List<PointGroupDescriptor> _getDataSlices(GroupView group)
        {
            return new SeriesPointBuilder()._slice(group._getCartesianGroupView(), _getOption().detailLevel, EmbeddedArrays.GetInt(1) != 0);
        }
    
        /// <summary>
        /// The base items are built first, so trendlines for each group and slice are appended
        /// after whatever the base added, in group order and then slice order.
        /// </summary>
        public override void _buildOverlayItemViews()
        {
            base._buildOverlayItemViews();
            using (System.Collections.Generic.List<GroupView>.Enumerator groups = _getGroupViews().GetEnumerator())
            {
                while (groups.MoveNext())
                {
                    GroupView group = groups.Current;
                    using (System.Collections.Generic.List<PointGroupDescriptor>.Enumerator slices = _getDataSlices(group).GetEnumerator())
                    {
                        while (slices.MoveNext())
                        {
                            PointGroupDescriptor slice = slices.Current;
                            AddOverlayLabel(slice, group);
                        }
                    }
                }
            }
        }
    
        /// <summary>
        /// useData only initializes the item views already in the list; it does not rebuild them,
        /// so _buildOverlayItemViews has to run first.
        /// </summary>
        public override void useData()
        {
            InitializeItemViews();
        }
    
        private void InitializeItemViews()
        {
            using (System.Collections.Generic.List<ItemView>.Enumerator items = _itemViews().GetEnumerator())
            {
                while (items.MoveNext())
                {
                    items.Current.initialize();
                }
            }
        }
    
        /// <summary>
        /// The mapper delegate is created on first access and stored in a static field. Static
        /// fields of a generic type exist once per closed type, so each TPlot, TOption and TSeries
        /// combination caches its own delegate. Each item is then mapped through its
        /// _toOverlayItemModel.
        /// </summary>
        public System.Collections.Generic.List<IOverlayItemModel> overlayItems
        {
            get
            {
                System.Collections.Generic.List<ItemView> items = ArrayExtensions.slice<ItemView>(_itemViews());
                System.Func<ItemView, IOverlayItemModel> mapper = OverlayItemCache.ItemMapper;
                if ((mapper == null ? 0 : 1) == 0)
                {
                    mapper = new System.Func<ItemView, IOverlayItemModel>(OverlayItemCache.Instance.MapToOverlayItem);
                    OverlayItemCache.ItemMapper = mapper;
                }
                return ArrayExtensions.Map<IOverlayItemModel, ItemView>(items, mapper);
            }
        }
    
        /// <summary>
        /// Only CartesianFunctionalTrendlineView items with a non-null expressions label view reach
        /// the handler. After each call the walk stops if the context is non-null and its _cancel
        /// flag is set, so later labels are not visited.
        /// </summary>
        public void _traverseLabelView<TContext>(Handler2<ITextLabelView, TContext> handler, TContext context)
        where TContext: IHitItem
        {
            using (System.Collections.Generic.List<ItemView>.Enumerator items = _itemViews().GetEnumerator())
            {
                while (items.MoveNext())
                {
                    ItemView item = items.Current;
                    if (!(item is CartesianFunctionalTrendlineView))
                    {
                        continue;
                    }
                    ExpressionsLabelView labelView = (item as CartesianFunctionalTrendlineView)._getExpressionsLabelView();
                    if (labelView == null)
                    {
                        continue;
                    }
                    handler.Invoke(labelView, context);
                    if (context != null)
                    {
                        if (context._cancel)
                        {
                            return;
                        }
                    }
                }
            }
        }
    
        /// <summary>
        /// Each call returns a new OverlayRangeCalculator4 bound to this view.
        /// </summary>
        public IRangeCalculator buildRangePolicy()
        {
            return new OverlayRangeCalculator4(this);
        }
    
        /// <summary>
        /// One extra looked-up interface name resolves to this view; every other name goes to the
        /// base implementation.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string name)
        {
            if (name == ResourceStrings.LookupString("", 62789))
            {
                return this;
            }
            return base.queryInterface(name);
        }
    
        /// <summary>
        /// Holds the shared instance whose MapToOverlayItem method backs the lazily cached
        /// ItemMapper delegate used by overlayItems.
        /// </summary>
        [System.Serializable]
        private sealed class OverlayItemCache
        {
            public static System.Func<ItemView, IOverlayItemModel> ItemMapper;
            public static readonly TrendlineOverlayView<TPlot, TOption, TSeries>.OverlayItemCache Instance = new TrendlineOverlayView<TPlot, TOption, TSeries>.OverlayItemCache();
            public OverlayItemCache()
            {
            }
    
            internal IOverlayItemModel MapToOverlayItem(ItemView item)
            {
                return item._toOverlayItemModel();
            }
        }
    }
}
