/*
 * Turns each configured custom legend item into a ChartSeries2 whose rule is built from the item's
 * rule type, then assigns point views from the data-points policy to those series. Each point goes
 * to the highest-priority rule it matches and is stored in the shared _dataPointKeysMap under that
 * series' key. The series are then appended to legendDataSource.__items. On layout, colours are
 * assigned only for listbox legends, and ApplyAdopter always runs.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CustomLegendItemBuilder : SortedLegendBase<ChartLegendSource, ICustomLegendEncoding>
    {
        public CustomLegendItemBuilder(ChartLegendSource source, ICustomLegendEncoding definition) : base(source, definition) { }

        /// <summary>
        /// For example, title "Sales" with rule type "R" gives "Sales; R".
        /// </summary>
        private string CreateSeriesName(string title, string ruleType)
        {
            return title + "; " + ruleType;
        }

        protected override void PrepareLayout(IChartPlot plot)
        {
            var seriesAttrs = new List<ChartSeries2>();

            // The plot area's plugins and the definition's plugin registry are passed to both the
            // rule builder and the data-points policy builder.
            var pluginCollection = plot._getDefinition()._plotAreaOption.plugins;

            var pluginRegistry = plot._getDefinition()._pluginCollection;

            var customLegendItems = this.plotDefinition._getCustomLegendEncodingDefinition()._getCustomLegendItems();

            var stringFormater = FormatBuilders._defaultBuildInstringFormatBuilders()
                ._stringFormating(null, this.plotDefinition._pluginCollection);

            foreach (var item in customLegendItems)
            {
                var legendName = this.CreateSeriesName(item.title, item.ruleType);
                var rule = CustomLegendItemRuleBuilders._defaultBuildInCustomLegendItemRuleBuilders()
                    ._rule(this.plotDefinition._getPlotDefinition(), item.ruleType, pluginCollection, pluginRegistry);

                var seriesAttr = new ChartSeries2(this.legendDataSource, item.title, rule, legendName, stringFormater);

                seriesAttrs.Add(seriesAttr);
            }

            var pointViews = DataPointsPolicyBuilders._defaultBuildInLegendDataPointsPolicyBuilders()
                ._dataPointsPolicy(this.legendDataSource, pluginCollection, pluginRegistry)
                ._getPointViews(plot, this.legendDataSource);

            // The comparator returns a positive value when the second series has the higher
            // priority, so sorting puts higher priorities first; priorities 1 and 5 compare as 5 -
            // 1 = 4, placing the priority-5 rule ahead.
            Func<ChartSeries2, ChartSeries2, double> byPriority = (sr, dsr) => dsr.rule.rulePriority - sr.rule.rulePriority;
            var sortedSeriesAttrs = ArrayExtensions.SortWith(ArrayExtensions.slice(seriesAttrs), byPriority);

            // The break stops at the first matching rule, so each point is counted under at most
            // one series, and points matching no rule are not recorded.
            foreach (var pointView in pointViews)
            {
                foreach (var seriesAttr in sortedSeriesAttrs)
                {
                    if (seriesAttr.rule.conformity(pointView))
                    {
                        var dataPointKey = seriesAttr._dataPointKey();
                        var list = this.legendDataSource._dataPointKeysMap._get(dataPointKey);
                        if (list == null)
                        {
                            list = new List<IPointView2>();
                            this.legendDataSource._dataPointKeysMap._set(dataPointKey, list);
                        }
                        list.Add(pointView);
                        break;
                    }
                }
            }

            // Series are appended whether or not any point matched them, so a rule with no points
            // still gets a legend entry.
            ILegendItemData[] items = ArrayExtensions.toArray(seriesAttrs);
            ArrayExtensions.Append(this.legendDataSource.__items, items);
        }

        protected override void ApplyLayout(IChartPlot plot)
        {
            if (LegendHelper._isType(this.legendDataSource, LegendType.listbox))
            {
                this.UpdateSeriesColors(plot);
            }

            this.ApplyAdopter(plot);
        }

        /// <summary>
        /// Sorts first, then gives each ChartSeries2 the colour the value colour provider maps to
        /// its key. The colour iterator advances only when that lookup returns null or the item is
        /// not a ChartSeries2.
        /// </summary>
        void UpdateSeriesColors(IChartPlot plot)
        {
            this.SortLegendItems();

            foreach (var item in this.legendDataSource.__items)
            {
                if (item is ChartSeries2)
                {
                    var item1 = item as ChartSeries2;

                    var color = this.GetValueColorProvider()._colorWithValue(DataValueConverter._fromStringOrNull(item1.key));

                    if (color is null)
                    {
                        color = GenerateSeriesColor(plot);
                    }

                    item1._updateColor(color);
                }
                else
                {
                    item._updateColor(GenerateSeriesColor(plot));
                }
            }
        }

        private IColor GenerateSeriesColor(IChartPlot plot)
        {
            const bool nextByIndex = true;

            return this.GetColorIterator(plot)._next(nextByIndex);
        }
    }
}
