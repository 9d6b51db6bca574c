/*
 * Builds legend entries for cartesian charts by walking every cartesian plot view that shares this
 * legend's plot definition, then each group view and series view, down to individual point views.
 * Points are grouped under a key made from the series' value definition and, if the legend has a
 * values-name field, the point's aggregate value. Each new key yields one DataPoint2. The
 * key-to-points map and the item list both live on legendDataSource, so entries are shared across
 * series and plot views. ApplyLayout then sorts the items, gives each group a base colour with
 * tinted shades, and calls ApplyAdopter.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianLegendInitializer : SortedLegendBase<CartesianLegendSource, ILegendValuesDefinition>
    {
        /// <summary>
        /// Passed to the formatter's defaultFormat when FormatValue gets a marker-type value and no
        /// explicit format; DateDataType plays the same role for date values.
        /// </summary>
        private const DataType MarkerDataType = (DataType)14;

        private const DataType DateDataType = (DataType)24;

        public CartesianLegendInitializer(CartesianLegendSource source, ILegendValuesDefinition definition) : base(source, definition)
        {
        }

        /// <summary>
        /// Gathers new DataPoint2 items into a local list and appends them to
        /// legendDataSource.__items only after all plot views have been walked.
        /// </summary>
        protected override void PrepareLayout(IChartPlot plot)
        {
            var definition = this.plotDefinition;
            // Built once per pass and handed to every DataPoint2 created here, so all items from
            // this pass format their text the same way.
            var format = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, this.plotDefinition._pluginCollection);
            var items = new List<DataPoint2>();

            foreach (var plotView in this.GetCartesianPlotViews(plot, definition))
            {
                if (plotView != null && definition != null)
                {
                    // The callbacks only collect points; both traversals get null as the second
                    // argument and the hit parameters are ignored.
                    plotView._traverseCartesianGroupView<IHitItem>((groupView, groupHit) =>
                    {
                        groupView._traverseCartesianSeriesView<IHitItem>((seriesView, seriesHit) =>
                        {
                            this.AddSeriesPoints(seriesView, definition, format, items);
                        }, null);
                    }, null);
                }
            }

            ILegendItemData[] legendItems = ArrayExtensions.toArray(items);
            ArrayExtensions.Append(this.legendDataSource.__items, legendItems);
        }

        /// <summary>
        /// Colouring runs after SortLegendItems, so GenerateSeriesItems reads __items in whatever
        /// order sorting leaves and assigns colours in that order.
        /// </summary>
        protected override void ApplyLayout(IChartPlot plot)
        {
            this.SortLegendItems();

            this.UpdateSeriesColors(plot);

            this.ApplyAdopter(plot);
        }

        /// <summary>
        /// Registers each non-empty point under its key in the shared _dataPointKeysMap and adds a
        /// DataPoint2 to items only the first time a key appears.
        /// </summary>
        private void AddSeriesPoints(ICartesianSeriesView seriesView, ILegendValuesDefinition definition, IValueFormatter format, List<DataPoint2> items)
        {
            string valueDefinition = seriesView.valueDefinition;

            foreach (var pointView in seriesView._getCartesianPointViews())
            {
                string valuesName = null;

                if (!pointView._isEmptyModel())
                {
                    ChartValue value = null;

                    // Only the first data field of the values-name encoding is used; with no
                    // field, valuesName stays null and every point of the series shares one key,
                    // giving one legend entry per series.
                    if (definition._getValuesNameLegendEncodingDefinition()._dataFieldDefinitions.Count > 0)
                    {
                        var dataField = ArrayExtensions.Get(definition._getValuesNameLegendEncodingDefinition()._dataFieldDefinitions, 0)._getDataField();
                        value = pointView._getAggregateValue(dataField, default(Aggregate));
                        // The aggregate is turned into text by string concatenation, so points
                        // whose aggregates print the same share one entry.
                        valuesName = "" + value;
                    }

                    // The key does not include the series view itself, so two series with the same
                    // value definition and values name share one legend item and one point list.
                    var dataPointKey = DataPoint2._generateKey(valueDefinition, valuesName);
                    var list = this.legendDataSource._dataPointKeysMap._get(dataPointKey);

                    if (list == null)
                    {
                        list = new List<IPointView2>();
                        // The display name is formatted only when the key is new; later points
                        // with the same key reuse the first item's name.
                        var name = this.FormatValuesName(value, definition);
                        var item = new DataPoint2(this.legendDataSource, valueDefinition, valuesName, name, format);
                        this.legendDataSource._dataPointKeysMap._set(dataPointKey, list);
                        items.Add(item);
                    }

                    list.Add(pointView);
                    continue;
                }

                // Empty-model points skip the values-name lookup, so valuesName is still null and
                // no legend item is ever created for them.
                var pointKey = DataPoint2._generateKey(valueDefinition, valuesName);
                var pointList = this.legendDataSource._dataPointKeysMap._get(pointKey);

                if (pointList == null)
                {
                    pointList = new List<IPointView2>();
                }

                pointList.Add(pointView);
            }
        }

        /// <summary>
        /// Matching uses reference equality, so a plot view whose definition is a different but
        /// equal object is left out.
        /// </summary>
        private List<CartesianPlotView3> GetCartesianPlotViews(IChartPlot plot, ILegendItem definition)
        {
            var plotViews = new List<CartesianPlotView3>();

            foreach (var view in plot._getPlotViews())
            {
                if (view is CartesianPlotView3)
                {
                    var plotView = view as CartesianPlotView3;

                    if (!ReferenceEquals(plotView._getPlotDefinition(), definition._getPlotDefinition()))
                    {
                        continue;
                    }

                    plotViews.Add(plotView);
                }
            }

            return plotViews;
        }

        /// <summary>
        /// Returns null when the values-name encoding has no data field, which matches the null
        /// valuesName used in the key.
        /// </summary>
        private string FormatValuesName(ChartValue value, ILegendValuesDefinition definition)
        {
            if (definition._getValuesNameLegendEncodingDefinition()._dataFieldDefinitions.Count > 0)
            {
                string format = ArrayExtensions.Get(definition._getValuesNameLegendEncodingDefinition()._dataFieldDefinitions, 0)._format;

                return this.FormatValue(value, format);
            }

            return null;
        }

        private string FormatValue(ChartValue value, string format)
        {
            var formatter = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, this.plotDefinition._pluginCollection);

            // An explicit field format always wins; without one, only marker and date values get a
            // default format, and any other value is formatted with a null format.
            if (formatter != null && format == null)
            {
                if (ValueConverter2.IsMarkerType(value))
                {
                    format = formatter.defaultFormat(MarkerDataType, false);
                }
                else if (ValueConverter2.IsDateValue(value))
                {
                    format = formatter.defaultFormat(DateDataType, false);
                }
            }

            return formatter.format(format, value, null);
        }

        /// <summary>
        /// Each group gets one base colour from the plot's colour iterator, and its members get
        /// tints of it; for example, a group of three gets tint factors 0, 1/3 and 2/3, so the
        /// first member keeps the base tint.
        /// </summary>
        private void UpdateSeriesColors(IChartPlot plot)
        {
            var seriesItems = this.GenerateSeriesItems();

            foreach (var legends in seriesItems)
            {
                if (legends.Count <= 0)
                {
                    continue;
                }

                var color = this.GenerateSeriesColor(plot);

                var cnt = legends.Count;

                for (var i = 0; i < cnt; i++)
                {
                    ArrayExtensions.Get(legends, i)._updateColor(this.GenerateSeriesColor(color, i, cnt));
                }
            }
        }

        /// <summary>
        /// Items with a null key each form their own group; the rest are grouped by values name,
        /// and groups keep the order in which their first member appears in __items.
        /// </summary>
        private List<List<DataPoint2>> GenerateSeriesItems()
        {
            var colorMap = new Dictionary<string, List<DataPoint2>>();

            var seriesItems = new List<List<DataPoint2>>();

            foreach (DataPoint2 item in this.legendDataSource.__items)
            {
                if (item._key() == null)
                {
                    seriesItems.Add(new List<DataPoint2> { item });

                    continue;
                }

                var key = item._valuesName();

                if (DictionaryExtensions.get(colorMap, key) == null)
                {
                    DictionaryExtensions.set(colorMap, key, new List<DataPoint2>());

                    seriesItems.Add(DictionaryExtensions.get(colorMap, key));
                }

                DictionaryExtensions.get(colorMap, key).Add(item);
            }

            return seriesItems;
        }

        private IColor GenerateSeriesColor(IChartPlot plot)
        {
            const bool nextByIndex = true;

            return this.GetColorIterator(plot)._next(nextByIndex);
        }

        /// <summary>
        /// Falls back to the untinted colour when the builder returns null for the tint.
        /// </summary>
        private IColor GenerateSeriesColor(IColor color, double index, double cnt)
        {
            var nextcolor = ColorBuilder._buildColorByTint(color, index / cnt);

            return nextcolor != null ? nextcolor : color;
        }
    }
}
