/*
 * Supplies the scatter-type legend and linear axis-scale plugins for charts. The three
 * interval-hidden classes add one flag to existing axis label, tick and tick-view types, and that
 * flag forces them invisible. DefaultLegendPlugin checks the legend context and hands it to one of
 * two builders. The builders group the non-empty point views under keys in a map on the legend
 * model, and each first-seen key becomes one text-formatted legend item. AxisScaleLegendPlugin
 * pads a data range into an axis range and steps out tick positions, but only for linear scales.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class IntervalHiddenCategoryLegendItem : AxisLabelGroup, HideableTickView, IView, IInterfaceQueryable
    {
        public IntervalHiddenCategoryLegendItem(IAxisView ownerOption, string name, ChartValue xAxisCateValue, List<ChartValue> yValues, List<string> categories = null)
          : base(ownerOption, name, xAxisCateValue, yValues, categories)
        {
        }

        /// <summary>
        /// When true, this label is hidden no matter what the base visibility says; when false,
        /// visibility is left to the base class.
        /// </summary>
        public bool _intervalHidden { get; set; }

        /// <summary>
        /// Returns false whenever _intervalHidden is set; otherwise returns the base class's result
        /// unchanged.
        /// </summary>
        public override bool _isVisible()
        {
            return this._intervalHidden ? false : base._isVisible();
        }
    }


    internal class IntervalHiddenValueLegendItem : AxisTick, HideableTickView, IView, IInterfaceQueryable
    {
        public IntervalHiddenValueLegendItem(IAxisView ownerOption, string name, double xCategoryValueIndex, ChartValue value, List<ChartValue> values, List<string> categories = null)
          : base(ownerOption, name, xCategoryValueIndex, value, values, categories)
        {
        }

        /// <summary>
        /// Same hiding flag as the category label, applied to a value tick.
        /// </summary>
        public bool _intervalHidden { get; set; }

        public override bool _isVisible()
        {
            return this._intervalHidden ? false : base._isVisible();
        }
    }

    internal class IntervalHiddenLegendItem : AxisTickView, HideableTickView, IView, IInterfaceQueryable
    {
        public IntervalHiddenLegendItem(IAxisView ownerOption, double xCategoryValueIndex, AngledSegment segment, IStyle2 style)
          : base(ownerOption, xCategoryValueIndex, segment, style)
        {
        }

        /// <summary>
        /// Same hiding flag, applied to a tick view built from an angled segment and a style.
        /// </summary>
        public bool _intervalHidden { get; set; }

        public override bool _isVisible()
        {
            return this._intervalHidden ? false : base._isVisible();
        }
    }

    /// <summary>
    /// Builds one legend item per distinct point key for a single aggregate-field encoding.
    /// </summary>
    internal class PointLegendItemsBuilder : DiscreteLegendBuilder
    {
        public PointLegendItemsBuilder(SymbolIteratorLegendItem context, IAggregateFieldLegendEncoding definition)
          :
          base(context, definition)
        {
        }

        /// <summary>
        /// Points that are IPointView are keyed by the index of their cartesian series data model,
        /// so every point of one series shares a key. All other points are keyed by their aggregate
        /// field value.
        /// </summary>
        protected ChartValue ResolvePointKey(IPointView2 dataModel, IAggregateFieldLegendEncoding encoding)
        {
            if (dataModel is IPointView scatterSeriesview)
                return (ChartValue)scatterSeriesview._getCartesianSeriesView()._getCartesianSeriesDataModel()._index();
            return ComputeAggregateKey(dataModel, encoding);
        }

        /// <summary>
        /// Registers each non-empty point view under its key in legendDataSource._dataPointKeysMap.
        /// Only a key's first view creates a legend item; later views with the same key are
        /// appended to that key's list. Example: views A, B, C with keys k1, k1, k2 give map k1→[A,
        /// B] and k2→[C], plus two items in first-seen order.
        /// </summary>
        protected override void PrepareLayout(IChartPlot result)
        {
            var series = result._getDefinition();
            var plugins = series._plotAreaOption.plugins;
            var collection = series._pluginCollection;
            var dataPointPolicy = DataPointsPolicyBuilders._defaultBuildInLegendDataPointsPolicyBuilders()._dataPointsPolicy(legendDataSource, plugins, collection);
            var views = dataPointPolicy._getPointViews(result, legendDataSource);
            var formats = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, result._getDefinition()._pluginCollection);
            List<ItemizedValuePointLegendItem> temp = new List<ItemizedValuePointLegendItem>();
            foreach (var view in views)
            {
                if (!view._isEmptyModel())
                {
                    // The map key may be a series index, but the label below always comes from the
                    // aggregate value.
                    var key = ResolvePointKey(view, plotDefinition);
                    List<IPointView2> refs = legendDataSource._dataPointKeysMap._get(key);
                    // A missing list means this key has not been seen yet in this pass or any
                    // earlier one. A key already in the map gets no second item.
                    if (refs == null)
                    {
                        refs = new List<IPointView2>();
                        ChartValue name = ComputeAggregateKey(view, plotDefinition);
                        legendDataSource._dataPointKeysMap._set(key, refs);
                        string text;
                        // When no formatter is resolved, the label falls back to the value's own
                        // toString.
                        if (formats != null)
                            text = formats.format(plotDefinition._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._format, name, null);
                        else
                            text = name.toString();
                        temp.Add(new ItemizedValuePointLegendItem(legendDataSource, text, key, name, formats));
                    }
                    refs.Add(view);
                }
            }

            // Items are appended only after the whole loop, in first-seen key order.
            legendDataSource.__items.AddRange(temp);
        }
    }

    /// <summary>
    /// Entry point that picks the legend initializer for a legend context, and a shared singleton.
    /// </summary>
    internal class DefaultLegendPlugin : ILegendInitializerProvider, IInterfaceQueryable, IPluginInfo
    {
        public DefaultLegendPlugin()
        {
            name = "Scatter";
            type = "Scatter";
            priority = 0;
        }

        /// <summary>
        /// A definition host is handled only when it is a SymbolIteratorLegendItem whose definition
        /// is an aggregate-field encoding. Otherwise the context must be both
        /// IOverlayLegendDefinitions and SymbolLegendModel, and it gets a builder covering all its
        /// definitions. Any other context returns null.
        /// </summary>
        public ILegendInitializer _buildLegendInitializer(ILegend chartContext)
        {
            if (chartContext is ILegendDefinitionHost)
            {
                ILegendDefinitionHost point = chartContext as ILegendDefinitionHost;
                if (!(point is SymbolIteratorLegendItem))
                    return null;
                ILegendItem seriesOption = point._getDefinition();
                if (!(seriesOption is IAggregateFieldLegendEncoding))
                    return null;
                return new PointLegendItemsBuilder(point as SymbolIteratorLegendItem, seriesOption as IAggregateFieldLegendEncoding);
            }

            if (!(chartContext is IOverlayLegendDefinitions) || !(chartContext is SymbolLegendModel))
                return null;
            List<IAggregateFieldLegendEncoding> definitions = ArrayExtensions.asArray<IAggregateFieldLegendEncoding>((chartContext as SymbolLegendModel)._definitions);
            return new SeriesLegendItemsBuilder(chartContext as SymbolLegendModel, definitions);
        }

        public string name { get; private set; }

        public string type { get; private set; }

        public double priority { get; private set; }

        /// <summary>
        /// Answers only the two plugin interface names it serves, returning itself; any other name
        /// gives null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string pluginName)
        {
            if (pluginName == "IPluginDefinition" || pluginName == "ILegendPlugin")
                return this;
            return null;
        }

        public static readonly DefaultLegendPlugin _defaultPlugin = new DefaultLegendPlugin();
    }

    /// <summary>
    /// Builds legend items across several encodings that share one key map on the chart legend
    /// model.
    /// </summary>
    internal class SeriesLegendItemsBuilder : BarLegendInitializer
    {
        public SeriesLegendItemsBuilder(SymbolLegendModel context, List<IAggregateFieldLegendEncoding> seriesDefinitions)
          :
          base(context, seriesDefinitions)
        {
        }

        /// <summary>
        /// Same keying rule as the single-encoding builder.
        /// </summary>
        protected ChartValue ResolvePointKey(IPointView2 dataModel, IAggregateFieldLegendEncoding encoding)
        {
            if (dataModel is IPointView scatterSeriesview)
                return (ChartValue)scatterSeriesview._getCartesianSeriesView()._getCartesianSeriesDataModel()._index();
            return ComputeAggregateKey(dataModel, encoding);
        }

        /// <summary>
        /// Definitions form the outer loop and views the inner, so items come out grouped by
        /// definition in definition order. Every view is scanned once per definition.
        /// </summary>
        protected override void InitializeDataPoints(IChartPlot result)
        {
            var plugins = result._getDefinition()._plotAreaOption.plugins;
            var collection = result._getDefinition()._pluginCollection;
            var dataPointPolicy = DataPointsPolicyBuilders._defaultBuildInLegendDataPointsPolicyBuilders()._dataPointsPolicy(Chart, plugins, collection);
            var views = dataPointPolicy._getPointViews(result, Chart);
            var formats = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, result._getDefinition()._pluginCollection);
            List<ItemizedValuePointLegendItem> temp = new List<ItemizedValuePointLegendItem>();
            foreach (var current in Definitions)
            {
                foreach (var view in views)
                {
                    // A view belongs to a definition only if both refer to the same plot
                    // definition object; reference equality is used, not value equality.
                    if (!view._isEmptyModel() && (object)view._getPlotDefinition() == (object)current._getPlotDefinition())
                    {
                        var key = ResolvePointKey(view, current);
                        // The key map is shared across definitions. If two definitions produce the
                        // same key, only the first one creates an item, and both definitions'
                        // views are gathered under it.
                        List<IPointView2> refs = Chart._dataPointKeysMap._get(key);
                        if (refs == null)
                        {
                            refs = new List<IPointView2>();
                            ChartValue name = ComputeAggregateKey(view, current);
                            Chart._dataPointKeysMap._set(key, refs);
                            string text;
                            if (formats != null)
                                text = formats.format(current._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._format, name, null);
                            else
                                text = name.toString();
                            temp.Add(new ItemizedValuePointLegendItem(Chart, text, key, name, formats));
                        }
                        refs.Add(view);
                    }
                }
            }

            Chart.__items.AddRange(temp);
        }
    }

    /// <summary>
    /// Linear-scale policy that pads data ranges and generates evenly stepped ticks.
    /// </summary>
    internal class AxisScaleLegendPlugin : AxisScaleCalculator, IAxisScalePolicyProvider, IInterfaceQueryable, IPluginInfo
    {
        public AxisScaleLegendPlugin()
          :
          base()
        {
            name = "Scatter";
            type = "Scatter";
            priority = 0;
        }

        /// <summary>
        /// Missing bounds count as zero. A range that is all non-negative is padded above; its
        /// lower end is pinned to 0 when range times the coefficient exceeds end, and padded down
        /// otherwise. An all non-positive range mirrors this around zero. A range that crosses zero
        /// is padded equally on both sides. A zero-width range, such as 5 to 5, comes back
        /// unchanged.
        /// </summary>
        public override IMinMax calculateMinMax(double? xMin, double? xMax)
        {
            if (xMin == null && xMax == null)
            {
                xMin = 0;
                xMax = 0;
            }

            double start = xMin == null ? 0d : (double)xMin;
            double end = xMax == null ? 0d : (double)xMax;
            double range = end - start;
            if (start >= 0 && end >= 0)
            {
                if (range * EmbeddedArrays.GetDouble(49) > end)
                    start = 0;
                else
                    start -= EmbeddedArrays.GetDouble(27) * range;
                end += EmbeddedArrays.GetDouble(50) * range;
            }
            else if (end <= 0 && start <= 0)
            {
                if (range * EmbeddedArrays.GetDouble(49) > -start)
                    end = 0;
                else
                    end += EmbeddedArrays.GetDouble(27) * range;
                start -= EmbeddedArrays.GetDouble(50) * range;
            }
            else
            {
                end += EmbeddedArrays.GetDouble(50) * range;
                start -= EmbeddedArrays.GetDouble(50) * range;
            }

            return new AxisRange(start, end);
        }

        /// <summary>
        /// min is used as the step and max as an allowance past dataMax. Example: dataMin 0,
        /// dataMax 10, min 2, max 0 gives 0, 2, 4, 6, 8, 10. Null, NaN or equal bounds give an
        /// empty list.
        /// </summary>
        public override List<double> calculateTicks(double? dataMin, double? dataMax, double min, double max)
        {
            List<double> result = new List<double>();
            if (dataMin != null && dataMax != null && !NumberUtil.isNaN(dataMin) && !NumberUtil.isNaN(dataMax) && dataMin != dataMax)
            {
                double value = (double)dataMin;
                while (value - dataMax <= max)
                {
                    result.Add(value);
                    double newValue = value + min;
                    // Stops the loop when the step is too small to change the value, for example a
                    // zero step, which would otherwise never end.
                    if (newValue == value)
                        break;
                    value = newValue;
                }
            }
            return result;
        }

        public string name { get; private set; }

        public string type { get; private set; }

        public double priority { get; private set; }

        /// <summary>
        /// Provides itself as the scale policy only for linear scales; any other scale type gives
        /// null.
        /// </summary>
        public ChartSeries3 buildAxisScalePolicy(IAxisModel owner, ValueScaleType valueScaleType)
        {
            if (valueScaleType == ValueScaleType.Linear)
                return this;
            return null;
        }

        /// <summary>
        /// Answers its own two plugin interface names and passes any other name to the base
        /// calculator.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string pluginName)
        {
            if (pluginName == "IPluginDefinition" || pluginName == "IScaleCreationPolicyPlugin")
                return this;
            return base.queryInterface(pluginName);
        }

        public static readonly AxisScaleLegendPlugin defaultPlugin = new AxisScaleLegendPlugin();
    }
}
