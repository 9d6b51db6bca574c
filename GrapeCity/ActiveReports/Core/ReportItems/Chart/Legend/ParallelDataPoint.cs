/*
 * Represents one value of a parallel-coordinates series, meaning one category (axis) position of
 * one series line, and answers the chart's style, token and identifier lookups for it. The
 * constructor fixes the category, the numeric value and a value formatter, and it may turn null or
 * NaN values into zero according to the plot's config. Style getters look through point, series
 * and plot settings in turn. Label text is built by evaluation contexts that send tokens back to
 * getTokenValue, which dispatches to the Data, Category and Detail helpers or to
 * TokenPropertyResolver.
 */
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.ActiveReports;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Generic over the concrete series view, data point and style builder types; all series-level
    /// data comes from _owner, cast or typed as the parallel series view.
    /// </summary>
    internal abstract class ParallelDataPoint<T0, T1, T2> : PointViewBase2<T0, T1, T2>, IParallelPointView where T0 : ParallelSeriesView where T1 : DataPoint3 where T2 : IPointStyleBuilder
    {
        /// <summary>
        /// Category (axis) this point sits on; read by the dimension property and by the Data and
        /// Category tokens.
        /// </summary>
        private readonly CategoryValue categoryValue;
        
        
        /// <summary>
        /// Numeric value of the point, possibly already replaced by zero in the constructor; it is
        /// never null even when the data point is.
        /// </summary>
        private readonly IDimensionValue dimensionValue;
        
        /// <summary>
        /// Formatter built from the plot's plugin collection and shared by every FormattedValue
        /// this point returns.
        /// </summary>
        private readonly IValueFormatter valueFormatter;
        
        /// <summary>
        /// The formatter is built before the value is read, and both the formatter and the null/NaN
        /// rule read the plot definition, so the owner must already be attached to its plot view.
        /// </summary>
        public ParallelDataPoint(T0 seriesView, CategoryValue categoryValue, T1 dataPoint)
            : base(seriesView, dataPoint)
        {
            this.categoryValue = categoryValue;
            this.valueFormatter = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, this._getPlotDefinition()
                                                                                            ._pluginCollection);
            // A missing data point gets an empty DataValue2, which keeps the value, token and
            // zero-substitution code from dereferencing null.
            IDimensionValue cVar;
            if (object.ReferenceEquals(dataPoint, null))
            {
                cVar = new DataValue2(null, null, null);
            }
            else
            {
                cVar = dataPoint._getValue();
            }
            
            this.dimensionValue = cVar;
            PlotConfig2 configOption = seriesView._getParallelPlotView()._getPlotDefinition()._plotConfigOption;
            GrapeCity.DataVisualization.Options.ShowNulls showNulls = configOption.showNulls;
            GrapeCity.DataVisualization.Options.ShowNulls showNaNs = configOption.showNaNs;

            // For example, a null value with showNulls set to AsZero is updated to 0, so value
            // then reports 0 rather than null. NaN is handled the same way, but only when showNaNs
            // is AsZero; any other setting leaves the value as it is.
            if ((showNulls == GrapeCity.DataVisualization.Options.ShowNulls.AsZero && !dimensionValue._value().HasValue)
                || (showNaNs == GrapeCity.DataVisualization.Options.ShowNulls.AsZero && NumberUtil.isNaN(dimensionValue._value())))
            {
                dimensionValue._updatevalue(0d);
            }
        }
        
        public ParallelSeriesView _getParallelSeriesView()
        {
            return (ParallelSeriesView)this._owner;
        }
        
        protected bool ShouldSwapAxes()
        {
            return _getParallelSeriesView()._getParallelPlotView()._getPlotDefinition()._plotConfigOption.swapAxes;
        }
        
        /// <summary>
        /// Returns the first symbol size that is set, looking in this order: the point's internal
        /// style, the series' internal style, the series style and the plot style. If none is set,
        /// it returns 3.0; for example, a series style size of 5 with no point-level size gives 5.
        /// </summary>
        public override double _getStyleSymbolSize()
        {
            IMarkerStyle internalDataPointStyleOption = this._internalStyle();
            if (internalDataPointStyleOption != null && internalDataPointStyleOption.symbolSize != null)
            {
                return (double)internalDataPointStyleOption.symbolSize.Value;
            }

            internalDataPointStyleOption = this._getInternalSeriesStyleOption();
            if (internalDataPointStyleOption != null && internalDataPointStyleOption.symbolSize != null)
            {
                return (double)internalDataPointStyleOption.symbolSize.Value;
            }

            SeriesStyleOption seriesStyle = this._getSeriesStyleOption();
            if (seriesStyle != null && seriesStyle.symbolSize != null)
            {
                return (double)seriesStyle.symbolSize.Value;
            }

            IMarkerStyle plotStyle = this._getPlotDefinition()._plotConfigOption.style;
            if (plotStyle != null && plotStyle.symbolSize != null)
            {
                return (double)plotStyle.symbolSize.Value;
            }

            return 3.0;
        }

        /// <summary>
        /// Same lookup order as the symbol size, but an empty string counts as unset. When no level
        /// has a shape, it returns null, with no built-in default.
        /// </summary>
        public override string _getStyleSymbolShape()
        {
            IMarkerStyle internalDataPointStyleOption = this._internalStyle();
            if (internalDataPointStyleOption != null && internalDataPointStyleOption.symbolShape != null
                                                     && internalDataPointStyleOption.symbolShape != "")
            {
                return internalDataPointStyleOption.symbolShape;
            }

            internalDataPointStyleOption = this._getInternalSeriesStyleOption();
            if (internalDataPointStyleOption != null && internalDataPointStyleOption.symbolShape != null
                                                     && internalDataPointStyleOption.symbolShape != "")
            {
                return internalDataPointStyleOption.symbolShape;
            }

            SeriesStyleOption seriesStyle = this._getSeriesStyleOption();
            if (seriesStyle != null && seriesStyle.symbolShape != null && seriesStyle.symbolShape != "")
            {
                return seriesStyle.symbolShape;
            }

            IMarkerStyle style = this._getPlotDefinition()._plotConfigOption.style;
            if (style != null && style.symbolShape != null && style.symbolShape != "")
            {
                return style.symbolShape;
            }

            return null;
        }

        /// <summary>
        /// The series style option is merged into the base builder's result, so series-level
        /// settings also reach the point's style.
        /// </summary>
        protected override DataPointStyleBuilder CreateStyleOption()
        {
            DataPointStyleBuilder styleOption = base.CreateStyleOption();
            StyleOptionMerger._mergeToInternalDataPointStyleOption(styleOption, this._getSeriesStyleOption());
            return styleOption;
        }
        
        /// <summary>
        /// Builds a context that resolves tokens first through TokenValueResolver, then through
        /// this point as the identifier and format source, and lastly through a
        /// DefaultFormatResolver that uses the text option's format string.
        /// </summary>
        protected override IEvaluationContext __n0b3edbad315b449626d018b2(System.Collections.Generic.List<IAliasedFieldDefinition> fields)
        {

            TokenValueResolver b = new TokenValueResolver(this, fields, valueFormatter, this);
            DefaultFormatResolver a2 = new DefaultFormatResolver(this._getTextOption().format, this);
            return new ChainedValueResolver(b, this, a2);
        }
        
        /// <summary>
        /// Same chain as the context above, but this point is also the last link, so the text
        /// option format is not applied.
        /// </summary>
        protected override IEvaluationContext __n484a6faa015631815fedf69a(System.Collections.Generic.List<IAliasedFieldDefinition> fields)
        {
            return new ChainedValueResolver(new TokenValueResolver(this, fields, this.valueFormatter, this), this, this);
        }

        /// <summary>
        /// Returns null only when neither the series data-point style nor the point's internal
        /// style exists. Otherwise, it merges both into a new cloner, series first and point
        /// second, so the point's settings are applied last.
        /// </summary>
        protected override IMarkerStyle CreateDataPointStyleOption()
        {

            IMarkerStyle srs = this._getParallelSeriesView()._getDataPointStyleOption();
            IMarkerStyle dds = this._internalStyle();
            if (srs == null && dds == null)
            {
                return null;
            }
            IMarkerStyle fin = new OptionsCloner(null, null);
            StyleOptionMerger._mergeDataPointStyleOption(fin, srs);
            StyleOptionMerger._mergeDataPointStyleOption(fin, dds);
            return fin;
        }

        /// <summary>
        /// The plot view comes through the owning series rather than being stored on the point.
        /// </summary>
        public override IPlotView _getPlotView()
        {
            return this._owner._getParallelPlotView();
        }
        
        public override IChartElement3 parent => this._getParallelSeriesView();

        /// <summary>
        /// Gives the category's value, the axis this point belongs to, not the numeric value.
        /// </summary>
        public ChartValue dimension
        {
            get
            {
                return _getCategoryValue()._getValue();
            }
        }
        
        /// <summary>
        /// Reflects any null-to-zero or NaN-to-zero substitution done in the constructor.
        /// </summary>
        public double? value
        {
            get
            {
                return this.dimensionValue._value();
            }
        }
        
        /// <summary>
        /// Null when the series has no detail grouping; otherwise it is the series' detail key, so
        /// all points of a series share it.
        /// </summary>
        public ChartValue detail
        {
            get
            {
                IGroupingKeyDefinition detailValue = this._owner._getDetailValue();
                if (detailValue != null)
                {
                    return detailValue._key();
                }
                else
                {
                    return null;
                }
            }
        }
        
        /// <summary>
        /// Returns null when the category has no data field definition. DataLabel gives that
        /// field's label, Value gives the raw value of the point, and Aggregate gives the name of
        /// the value encoding's aggregate. Aggregate yields something only when the encoding is an
        /// IValueFieldEncoding with an aggregate set; any other field name returns null.
        /// </summary>
        private IStringifiable GetDataToken(string field)
        {
            IDataFieldDefinition fieldDefinition = this._getCategoryValue()._getDataFieldDefinition();
            if (fieldDefinition == null)
            {
                return null;
            }

            if (field == "DataLabel")
            {
                string label = fieldDefinition._label;
                if (label != null)
                {
                    return new FormattedValue((ChartValue)label, this.valueFormatter);
                }

                return null;
            }
            else
            {
                if (field == "Value")
                {
                    ChartValue obj = this._getValue().rawValue;
                    if (obj != default(ChartValue))
                    {
                        return new FormattedValue(obj, this.valueFormatter);
                    }

                    return null;
                }
                else
                {
                    if (field == "Aggregate")
                    {
                        T0 owner = this._owner;
                        IFilterableEncoding valueDefinition;
                        valueDefinition = owner._getParallelSeriesDataModel()._getValueDefinition();
                        if (valueDefinition is IValueFieldEncoding)
                        {
                            GrapeCity.DataVisualization.Options.Aggregate? aggregate = ((IValueFieldEncoding)valueDefinition)._aggregate;
                            if (aggregate != null)
                            {
                                return new FormattedValue((ChartValue)OptionEnumConverters._toStringFromAggregate(aggregate.Value), this.valueFormatter);
                            }
                        }
                    }
                }
            }

            return null;
        }
        
        /// <summary>
        /// Uses the plot's category encoding, not the point's own field definition. DataLabel gives
        /// the encoding field's label and Value gives this point's category value; anything else,
        /// or a missing encoding, returns null.
        /// </summary>
        private IStringifiable GetCategoryToken(string text)
        {
            ISingleFieldFilterDefinition categoryEncoding = this._owner._getParallelPlotView()._getParallelPlotDefinition()
                                       ._getGenericEncodingsDefinition()._getCategoryEncodingDefinition();
            if (categoryEncoding != null)
            {
                ISingleFieldFilterDefinition c = categoryEncoding;
                if (text == "DataLabel")
                {
                    string label = c._dataFieldDefinition._label;
                    if (label != null)
                    {
                        return new FormattedValue((ChartValue)label, this.valueFormatter);
                    }

                    return null;
                }
                else
                {
                    if (text == "Value")
                    {
                        CategoryValue value = _getCategoryValue();
                        if (value != null)
                        {
                            return new FormattedValue(value._getValue(), this.valueFormatter);
                        }
                    }
                }
            }

            return null;
        }
        
        /// <summary>
        /// Reads the detail grouping from the series data model. Null is returned when there is no
        /// grouping, when it has no definition, or when the field name is not DataLabel or Value.
        /// </summary>
        private IStringifiable GetDetailToken(string field)
        {
            IGroupingKeyDefinition detailVal = this._owner._getParallelSeriesDataModel()._getDetailValue();
            if (detailVal != null)
            {
                if (detailVal._definition() != null)
                {
                    if (field == "DataLabel")
                    {
                        IDataFieldDefinition fieldDefinition = detailVal._definition()._dataFieldDefinition;
                        string label = fieldDefinition._label;
                        if (label != null)
                        {
                            return new FormattedValue((ChartValue)(label), this.valueFormatter);
                        }

                        return null;
                    }
                    else
                    {
                        if (field == "Value")
                        {
                            ChartValue obj = detailVal._key();
                            if (obj != default(ChartValue))
                            {
                                return new FormattedValue(obj, this.valueFormatter);
                            }
                        }
                    }
                }
            }

            return null;
        }
        
        /// <summary>
        /// The pars string is split on "~" and its first piece picks the field; for example, token
        /// "Data" with pars "Value~x" resolves the Value field. Color, Shape and Size get the whole
        /// pars string instead. An unknown token or a null token returns null.
        /// </summary>
        public IStringifiable getTokenValue(string token, string pars, double? _rowNo)
        {
            if (object.ReferenceEquals(token, null))
            {
                return null;
            }

            string field = ArrayExtensions.Get<string>(StringUtil.split(pars, "~"), 0);
            if (token == "Data")
            {
                return this.GetDataToken(field);
            }
            else
            {
                if (token == "Color")
                {
                    return TokenPropertyResolver._getColorFieldProperty(this, this.valueFormatter, (pars));
                }
                else
                {
                    if (token == "Shape")
                    {
                        return TokenPropertyResolver._getShapeFieldProperty(this, this.valueFormatter, (pars));
                    }
                    else
                    {
                        if (token == "Size")
                        {
                            return TokenPropertyResolver._getSizeFieldProperty(this, this.valueFormatter, (pars));
                        }
                        else
                        {
                            if (token == "Category")
                            {
                                return this.GetCategoryToken(field);
                            }
                            else
                            {
                                if (token == "Detail")
                                {
                                    return this.GetDetailToken(field);
                                }
                            }
                        }
                    }
                }
            }
            return null;

        }

        /// <summary>
        /// No default format is supplied, so formatting depends on the formatter and the text
        /// option.
        /// </summary>
        public string _getDefaultFormat(IExpressionSyntax context)
        {
            return null;
        }

        public string _getDefaultFormatType()
        {
            return null;
        }

        public IValueFormatter _getStringFormatting()
        {
            return this.valueFormatter;
        }
        
        public object getIdentifierValue(string name)
        {
            return IdentifierResolver.getIdentifierValue(this, name);
        }
        
        /// <summary>
        /// Answers with itself for its own interface id and defers every other id to the base view.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string _id)
        {
            if (_id == "dagb")
            {
                return this;
            }

            return base.queryInterface(_id);
        }
        
        /// <summary>
        /// Virtual placeholder that reports no location; derived views can override it.
        /// </summary>
        public virtual IPoint2 _getLocation()
        {
            return null;
        }
        
        public CategoryValue _getCategoryValue()
        {
            return this.categoryValue;
        }
        
        public IDimensionValue _getValue()
        {
            return this.dimensionValue;
        }

        /// <summary>
        /// Series-level style and color come from the owning series view, so every point of a
        /// series shares them.
        /// </summary>
        public SeriesStyleOption _getSeriesStyleOption()
        {
            return this._owner._getSeriesStyleOption();
        }

        public IMarkerStyle _getInternalSeriesStyleOption()
        {
            return this._owner._getInternalSeriesStyleOption();
        }

        public IColor _getSeriesColor()
        {
            return this._owner._getSeriesColor();
        }
    }
}
