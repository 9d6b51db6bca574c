/*
 * Turns the custom legend item definitions into legend series items, assigns the chart's point
 * views to them and then colors them. InitializeDataPoints reads only the first definition, builds
 * one ChartSeries2 per custom item with its own rule and a shared string formatter, and files each
 * point view in Chart._dataPointKeysMap under the key of the highest-priority item whose rule
 * accepts it. The items are appended to Chart.__items in definition order. InitializeAppearance
 * applies value-based colors only for range-bar legends, then runs the legend adopter.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendItemBuilder : SortedLegendInitializer<SeriesCollection, ICustomLegendEncoding, ChartSeries2>
    {
        public LegendItemBuilder(SeriesCollection chart, List<ICustomLegendEncoding> definitions) : base(chart, definitions)
        {
        }

        /// <summary>
        /// Joins title and rule type with a colon, so title "Sales" with rule type "range" gives
        /// "Sales:range"; two custom items with the same title and rule type get the same key.
        /// </summary>
        private string BuildKey(string title, string ruleType) => title + ":" + ruleType;

        protected override void InitializeDataPoints(IChartPlot plot)
        {
            var items = new List<ChartSeries2>();
            var plugins = plot._getDefinition()._plotAreaOption.plugins;
            var pluginCollection = plot._getDefinition()._pluginCollection;
            // The first definition alone supplies the custom items, the formatter and the plot
            // definition used for every rule.
            var definition = ArrayExtensions.Get(Definitions, 0);
            var customItems = definition._getCustomLegendEncodingDefinition()._getCustomLegendItems();
            var formatter = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, definition._pluginCollection);
            foreach (var customItem in customItems) {
                var key = BuildKey(customItem.title, customItem.ruleType);
                var rule = aka._defaultBuildInCustomLegendItemRuleBuilders()._rule(definition._getPlotDefinition(), customItem.ruleType, plugins, pluginCollection);
                var item = new ChartSeries2(Chart, customItem.title, rule, key, formatter);
                ArrayExtensions.Append(items, item);
            }
            
            var pointViews = DataPointsPolicyBuilders
                ._defaultBuildInLegendDataPointsPolicyBuilders()._dataPointsPolicy(Chart, plugins, pluginCollection)._getPointViews(plot, Chart);
            // The comparer returns y minus x, so items sort by descending rulePriority (priority 5
            // before 2); the sort is applied to the list returned by slice, while the items list
            // keeps definition order for the append below.
            var sortedItems = ArrayExtensions.SortWith(ArrayExtensions.slice(items), new Func<ChartSeries2, ChartSeries2, double>((x, y) => y.rule.rulePriority - x.rule.rulePriority));
            foreach (var pointView in pointViews)
            foreach (var item in sortedItems) {
                // A point view goes only to the first item in priority order whose rule accepts
                // it; the break stops it from being counted again under lower-priority items, and
                // a point no rule accepts is recorded nowhere.
                if (!item.rule.conformity(pointView))
                    continue;
                var dataPointKey = item._dataPointKey();
                var points = Chart._dataPointKeysMap._get(dataPointKey);
                // The point list for a key is created on first use and stored in the map, so later
                // matches append to that same list.
                if (points == null) {
                    points = new List<IPointView2>();
                    Chart._dataPointKeysMap._set(dataPointKey, points);
                }

                ArrayExtensions.Append(points, pointView);
                break;
            }

            ArrayExtensions.Append(Chart.__items, ArrayExtensions.toArray(items));
        }

        protected override void InitializeAppearance(IChartPlot plot)
        {
            if (LegendHelper._isType(Chart, LegendType.rangebar))
                ApplyValueColors(plot);
            ApplyLegendAdopter(plot);
        }

        private void ApplyValueColors(IChartPlot plot)
        {
            // After sorting, an item whose key converts to a value with a mapped color takes that
            // color; any other item takes the next color from the plot's color iterator, so
            // fallback colors follow the item order.
            SortLegendItems();
            foreach (var item in Chart.__items) {
                var color = GetValueColorProvider()._colorWithValue(DataValueConverter._fromStringOrNull(item.key));
                if (color == null)
                    color = NextColor(plot);
                item._updateColor(color);
            }
        }

        private IColor NextColor(IChartPlot plot) => GetColorIterator(plot)._next(true);
    }
}
