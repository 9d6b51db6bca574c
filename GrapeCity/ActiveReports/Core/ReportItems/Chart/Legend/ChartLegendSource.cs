/*
 * Groups a plot's legend data points under rule-based custom legend entries. _refresh gathers
 * point views through the default data-point policy and gives each point to the highest-priority
 * ChartSeries2 entry whose rule accepts it. The points are stored per entry key in
 * _dataPointKeysMap, and then an optional legend adopter can adjust the result.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartLegendSource : DataPointLegendItem<ICustomLegendEncoding>
    {
        public ChartLegendSource(ICustomLegendEncoding encoding) : base(encoding)
        {
        }

        protected override ILegendInitializer CreateInitializer()
        {
            return new CustomLegendItemBuilder(this, owner);
        }

        public override void _refresh(IChartPlot plot)
        {
            // The map is rebuilt from scratch on every refresh, so points from an earlier plot
            // state never linger.
            _dataPointKeysMap._clear();
            List<IPlugin> plugins = plot._getDefinition()._plotAreaOption.plugins;
            PluginRegistry registry = plot._getDefinition()._pluginCollection;
            List<IPointView2> points = DataPointsPolicyBuilders._defaultBuildInLegendDataPointsPolicyBuilders()
                ._dataPointsPolicy(this, plugins, registry)
                ._getPointViews(plot, this);
            List<ILegendItemData> items = ArrayExtensions.slice<ILegendItemData>(__items);
            List<ChartSeries2> ruleItems = ArrayExtensions.asArray<ChartSeries2>(
                ArrayExtensions.filter<ILegendItemData>(items, new Func<ILegendItemData, bool>(item => item is ChartSeries2)));
            // Sorts by descending rulePriority: with x at 5 and y at 2, the comparator gives 2 - 5
            // = -3, which puts the priority-5 entry first.
            ArrayExtensions.SortWith<ChartSeries2>(ruleItems,
                new Func<ChartSeries2, ChartSeries2, double>((x, y) => y.rule.rulePriority - x.rule.rulePriority));
            foreach (IPointView2 point in points)
            {
                foreach (ChartSeries2 ruleItem in ruleItems)
                {
                    if (ruleItem.rule.conformity(point))
                    {
                        ChartValue key = ruleItem._dataPointKey();
                        List<IPointView2> keyPoints = _dataPointKeysMap._get(key);
                        // Lists are created lazily, so entry keys whose rules match no point get
                        // no map entry at all.
                        if (keyPoints == null)
                        {
                            keyPoints = new List<IPointView2>();
                            _dataPointKeysMap._set(key, keyPoints);
                        }
                        IPointView2[] added = new IPointView2[EmbeddedArrays.GetInt(1)];
                        added[EmbeddedArrays.GetInt(0)] = point;
                        ArrayExtensions.Append<IPointView2>(keyPoints, added);
                        // Stopping at the first match means a point that conforms to several rules
                        // is counted only under the highest-priority entry.
                        break;
                    }
                }
            }
            if (_getLegendAdopter() != null)
            {
                _getLegendAdopter()._apply(plot, this);
            }
        }
    }
}
