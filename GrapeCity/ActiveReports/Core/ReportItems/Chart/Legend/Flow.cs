/*
 * Represents one Sankey flow (a weighted link from a source node to a target node) as a chart
 * point, and resolves the values that its label and tooltip templates ask for. The constructor
 * reads the weight from the flow data, derives a display weight from the plot's null and NaN
 * settings, and builds the tooltip option, the text option and a string formatter. Template
 * evaluation goes through CreateEvaluationContext, which wraps this object as the token provider.
 * getTokenValue then dispatches on the first key to from, to, valueToken or flowSource, and each
 * of these picks its result from the leading segment of the dotted second key.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class Flow : PointViewBase2<SankeyPlotView, SankeyFlowData, IPointStyleBuilder>,
        SankeyFlowView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3,
        IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget,
        ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor,
        ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget,
        IHitTestable3, IAnnotationHost, IPlotDefinitionProvider, ISankeyFlowModel, IPointModel,
        IEvaluationContext, ITokenValueProvider, IIdentifierResolver, ITemplateFormatter
    {
        protected readonly ILabelTemplate _textOption;
        protected readonly TooltipOption _tooltipOption;
        /// <summary>
        /// Built once in the constructor from the plot definition's plugin collection; it is shared
        /// by every FormattedValue and FlowLinkLabel this flow returns and by the evaluation
        /// context.
        /// </summary>
        private readonly IValueFormatter _stringFormatting;
        /// <summary>
        /// Weight after the null and NaN display rules are applied; computed once at construction
        /// and never updated.
        /// </summary>
        private double _showWeight;
        private double? _weightValue;
        private IColor _colorValue;

        public abstract SankeyPlotView _getSankeyPlotView();
        public abstract SankeyNodeView _getSourceNodeView();
        public abstract SankeyNodeView _getTargetNodeView();
        public abstract int _getIndex();

        /// <summary>
        /// The abstract _getSankeyPlotView is called here while the base constructor is still
        /// running, so a derived override must return the owning plot view without relying on its
        /// own constructor having finished. _weight is assigned before the options are built, and
        /// it keeps the raw data weight, while _showWeight holds the adjusted one.
        /// </summary>
        public Flow(SankeyPlotView owner, SankeyFlowData state) : base(owner, state)
        {
            this._weight = state._weight;
            this._showWeight = GetShowWeightValue(state._weight, this._getSankeyPlotView()._getSankeyPlotDefinition());
            this._color = null;
            this._textOption = this.CreateTextOption(this._getSankeyPlotView()._getSankeyPlotDefinition());
            this._tooltipOption = this.CreateTooltipOption(this._getSankeyPlotView()._getSankeyPlotDefinition());
            this._stringFormatting = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null,
                this._getPlotView()._getPlotDefinition()._pluginCollection);
        }

        protected override IPointStyleBuilder CreateColorBuilder()
        {
            return new SankeyPointStyler<Flow>(false);
        }

        public override ElementType ElementKind => ElementType.Point;

        /// <summary>
        /// The parent in the chart element tree is the owning plot view, the same object that
        /// _getPlotView returns.
        /// </summary>
        public override IChartElement3 parent => this._getPlotView();

        /// <summary>
        /// Exposes the raw weight, which can be null or NaN, unlike _getShowWeight.
        /// </summary>
        public double? value => this._weight;
        public double? _weight
        {
            get { return this._weightValue; }
            // The setter is private; only the constructor assigns the weight.
            private set { this._weightValue = value; }
        }

        public ISankeyFlowModel _toSankeyFlowModel()
        {
            return this;
        }
        public IColor _color
        {
            get { return this._colorValue; }
            set { this._colorValue = value; }
        }

        public double _getShowWeight()
        {
            return this._showWeight;
        }

        public override IPlotView _getPlotView()
        {
            return this._owner;
        }

        public override ILabelTemplate _getTextOption()
        {
            return this._textOption;
        }

        public override TooltipOption _getTooltipOption()
        {
            return this._tooltipOption;
        }

        /// <summary>
        /// Both spellings of the string-formatting interface name resolve to this object, because
        /// it supplies _getDefaultFormat, _getDefaultFormatType and _getStringFormatting; any other
        /// name is left to the base class.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string name)
        {
            if (name == "IStringformatable" || name == "_IStringformatable")
            {
                return this;
            }
            return base.queryInterface(name);
        }

        protected override DataPointStyleBuilder CreateStyleOption()
        {
            return new DataPointStyleBuilder(this._getSankeyPlotView()._getSankeyPlotDefinition()._getSankeyPlotConfigOption()
                .flow?.style);
        }

        /// <summary>
        /// If the definition has no flow tooltip option, a fresh TooltipOption2 is used instead of
        /// the result of _cloneOf. Either way, style and textStyle are filled in when they are
        /// null, so _getTooltipOption always returns an option with both set.
        /// </summary>
        private TooltipOption CreateTooltipOption(SankeyPlotDefinition def)
        {
            TooltipOption tooltipOption = def._getFlowTooltipOption();
            TooltipOption copiedTooltipOption = tooltipOption != null
                ? TooltipOptionCloner._plotConfigTooltipOptionCloneMarker._cloneOf(tooltipOption)
                : new TooltipOption2(null, null);
            if (copiedTooltipOption.style == null)
            {
                copiedTooltipOption.style = new StrictCloneableOption(null, null);
            }

            if (copiedTooltipOption.textStyle == null)
            {
                copiedTooltipOption.textStyle = new TextStyleOption2(null, null);
            }

            return copiedTooltipOption;
        }

        /// <summary>
        /// Builds a text option with empty style, format and textStyle parts; the definition
        /// argument is not read.
        /// </summary>
        private ILabelTemplate CreateTextOption(SankeyPlotDefinition def)
        {
            var copiedTextOption = new TextItemOption(null, null);

            copiedTextOption.style = new StrictCloneableOption(null, null);
            copiedTextOption.format = new NamedValueOption(null, null);
            copiedTextOption.textStyle = new TextStyleOption2(null, null);

            return copiedTextOption;
        }

        /// <summary>
        /// Returns the tooltip template, or null when the option or its template is null.
        /// </summary>
        protected override string GetTooltipTemplate()
        {
            TooltipOption tooltipOption = _getTooltipOption();
            if (tooltipOption != null)
            {
                if (tooltipOption.template != null)
                {
                    return tooltipOption.template;
                }
            }

            return null;
        }

        /// <summary>
        /// The token resolver receives this object as both its token value provider and its
        /// template formatter, together with the shared string formatter; this object is also
        /// passed twice more to the chained resolver.
        /// </summary>
        protected override IEvaluationContext CreateEvaluationContext(List<IAliasedFieldDefinition> tokens)
        {
            return new ChainedValueResolver(new TokenValueResolver(this, tokens, this._stringFormatting, this), this, this);
        }

        /// <summary>
        /// Example: with a weight of 5 the method returns 5. With a null weight it returns 0
        /// whatever showNulls is set to, because the final line also maps null to 0. With a NaN
        /// weight it returns 0 only when showNaNs is None; otherwise the NaN passes through
        /// unchanged.
        /// </summary>
        private double GetShowWeightValue(double? weight, IPlotDefinition def)
        {
            ShowNulls showNulls = def._plotConfigOption.showNulls;
            ShowNulls showNanOrInfinity = def._plotConfigOption.showNaNs;

            if ((weight == null && showNulls == ShowNulls.None) ||
                (NumberUtil.isNaN(weight) &&
                 showNanOrInfinity == ShowNulls.None))
            {
                return 0;
            }

            return weight ?? 0;
        }

        /// <summary>
        /// Maps a token to the format of the field it draws from. LabelName, CategoryLabelName and
        /// Value are matched only with the RootSeriesFrom path, giving the format of the from, to
        /// and value field respectively. Any other token is compared with the tooltip field names,
        /// and the first match wins. Non-token syntax and unmatched tokens give null.
        /// </summary>
        public string _getDefaultFormat(IExpressionSyntax corePart)
        {
            if (corePart is ITokenSyntax part)
            {
                string token = part.token;
                string path = part.path;

                ISankeySeries encodingsDefinition = this._getSankeyPlotView()
                    ._getSankeyPlotDefinition()._getGenericEncodingsDefinition();

                if (token == TokenIDTypes.LabelName)
                {
                    if (path == DataPath.RootSeriesFrom)
                    {
                        return encodingsDefinition._getCategoryEncodingDefinition()
                            ._fromFieldDefinition._format;
                    }
                }

                if (token == TokenIDTypes.CategoryLabelName)
                {
                    if (path == DataPath.RootSeriesFrom)
                    {
                        return encodingsDefinition._getCategoryEncodingDefinition()
                            ._toFieldDefinition._format;
                    }
                }

                if (token == TokenIDTypes.Value)
                {
                    if (path == DataPath.RootSeriesFrom)
                    {
                        return encodingsDefinition._getValueEncodingDefinition()
                            ._fieldDefinition._format;
                    }
                }

                foreach (var tooltipEncodingDefinition in encodingsDefinition._tooltipEncodingDefinitions)
                {
                    IDataFieldDefinition fieldDefinition = tooltipEncodingDefinition._getFieldDefinition();
                    if (token == fieldDefinition._getFieldName())
                    {
                        return fieldDefinition._format;
                    }
                }
            }

            return null;
        }

        public string _getDefaultFormatType()
        {
            return null;
        }

        public IValueFormatter _getStringFormatting()
        {
            return this._stringFormatting;
        }

        /// <summary>
        /// Handles the From key. With LabelName it yields the from field's label, and with Source
        /// it yields the model's source value; each result is null when the underlying value is
        /// null, and any other segment also gives null.
        /// </summary>
        private IStringifiable from(List<string> path)
        {
            string category = ArrayExtensions.shift(path);
            IDataFieldDefinition categoryEncoding = this._getSankeyPlotView()
                ._getSankeyPlotDefinition()._getGenericEncodingsDefinition()._getCategoryEncodingDefinition()
                ._fromFieldDefinition;

            if (category == TokenIDTypes.LabelName)
            {
                string label = categoryEncoding._label;
                if (label != null)
                {
                    return new FormattedValue((ChartValue)label, this._stringFormatting);
                }
            }

            if (category == TokenIDTypes.Source)
            {
                ChartValue source = this.model._source;
                if (source != null)
                {
                    return new FormattedValue(source, this._stringFormatting);
                }
            }

            return null;
        }

        /// <summary>
        /// Mirrors from for the To key, using the to field's label and the model's Target value.
        /// </summary>
        private IStringifiable to(List<string> path)
        {
            string category = ArrayExtensions.shift(path);
            IDataFieldDefinition categoryEncoding = this._getSankeyPlotView()
                ._getSankeyPlotDefinition()._getGenericEncodingsDefinition()._getCategoryEncodingDefinition()
                ._toFieldDefinition;

            if (category == TokenIDTypes.LabelName)
            {
                string label = categoryEncoding._label;
                if (label != null)
                {
                    return new FormattedValue((ChartValue)label, this._stringFormatting);
                }
            }

            if (category == TokenIDTypes.Target)
            {
                ChartValue target = this.model._target;
                if (target != null)
                {
                    return new FormattedValue(target, this._stringFormatting);
                }
            }

            return null;
        }

        /// <summary>
        /// Handles the Value key. LabelName yields the value encoding's label, Value yields the
        /// model's value, and Aggregate yields the aggregate's enum name as text. Each case gives
        /// null when the value encoding has nothing to return.
        /// </summary>
        private IStringifiable valueToken(List<string> path)
        {
            string value = ArrayExtensions.shift(path);
            IValueFieldEncoding valueEncoding = this._getSankeyPlotView()
                ._getSankeyPlotDefinition()._getGenericEncodingsDefinition()._getValueEncodingDefinition();

            if (value == TokenIDTypes.LabelName)
            {
                string valueLabel = valueEncoding._getLabel();
                if (valueLabel != null)
                {
                    return new FormattedValue((ChartValue)valueLabel, this._stringFormatting);
                }
            }

            if (value == TokenIDTypes.Value)
            {
                ChartValue valueV = this.model._value;
                if (valueV != null)
                {
                    return new FormattedValue(valueV, this._stringFormatting);
                }
            }

            if (value == TokenIDTypes.Aggregate)
            {
                // Null when the value encoding has no aggregate set; the same happens when the
                // converter returns no string for it.
                Aggregate? aggregation = valueEncoding._aggregate;
                if (aggregation != null)
                {
                    string aggregationString =
                        OptionEnumConverters._toStringFromAggregate(aggregation.Value);
                    if (aggregationString != null)
                    {
                        return new FormattedValue((ChartValue)aggregationString, this._stringFormatting);
                    }
                }
            }

            return null;
        }

        /// <summary>
        /// Handles the Flow key. LabelName joins the from and to labels with a dot, so the labels
        /// Origin and Dest give Origin.Dest. Path yields a FlowLinkLabel, but only when both the
        /// source and the target are present.
        /// </summary>
        private IStringifiable flowSource(List<string> path)
        {
            string flowSource = ArrayExtensions.shift(path);
            ISankeyCategoryEncodingDefinition categoryEncoding = this._getSankeyPlotView()
                ._getSankeyPlotDefinition()._getGenericEncodingsDefinition()._getCategoryEncodingDefinition();
            IDataFieldDefinition fromEncoding = categoryEncoding._fromFieldDefinition;
            IDataFieldDefinition toEncoding = categoryEncoding._toFieldDefinition;

            if (flowSource == TokenIDTypes.LabelName)
            {
                string label = fromEncoding._label + "." + toEncoding._label;
                if (label != null)
                {
                    return new FormattedValue((ChartValue)label, this._stringFormatting);
                }
            }

            if (flowSource == TokenIDTypes.Path)
            {
                ChartValue source = this.model._source;
                ChartValue target = this.model._target;
                if (source != null && target != null)
                {
                    return new FlowLinkLabel(source, target, this._stringFormatting);
                }
            }

            return null;
        }

        /// <summary>
        /// A null key1 returns null before key2 is split. For example, key1 To with key2 split into
        /// the segments Target goes to the to method and yields the target value. A key1 that
        /// matches none of the four keys also returns null.
        /// </summary>
        public IStringifiable getTokenValue(string key1, string key2, double? value)
        {
            if (key1 == null)
            {
                return null;
            }

            List<string> path = StringUtil.split(key2, ".");

            if (key1 == TokenIDTypes.From)
            {
                return this.from(path);
            }

            if (key1 == TokenIDTypes.To)
            {
                return this.to(path);
            }

            if (key1 == TokenIDTypes.Value)
            {
                return this.valueToken(path);
            }

            if (key1 == TokenIDTypes.Flow)
            {
                return this.flowSource(path);
            }

            return null;
        }

        /// <summary>
        /// Identifier lookup is handed to the static IdentifierResolver, with this flow passed as
        /// the context.
        /// </summary>
        public object getIdentifierValue(string key)
        {
            return IdentifierResolver.getIdentifierValue(this, key);
        }
    }
}
