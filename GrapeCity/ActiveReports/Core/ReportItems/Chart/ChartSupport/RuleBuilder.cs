/*
 * Turns a plot's data points and data series into a list of conditional style rules, and where
 * possible folds shared styling into the chart's plot style. CreateRules walks every category and
 * series and asks RuleStyles for each point's DataPoint properties, plus Group properties on
 * grouped area and line plots. It buckets the resulting rules by a hash of their property strings
 * while counting points per series and per series-group/value-definition pair. Those counts let
 * CanCollapseToDetailRule and TryMergeSeriesRules decide whether a bucket can become one broad
 * condition or be absorbed into the plot style. Each remaining bucket becomes one rule, and Group
 * rules are ordered ahead of DataPoint rules.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Core.Rendering;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal static class RuleBuilder
    {
        /// <summary>
        /// Rule type strings. RuleStyles uses the same "DataPoint" and "Group" targets, and the
        /// final sort relies on "Group" sorting after "DataPoint".
        /// </summary>
        private const string defaultRuleTarget = "DataPoint";
        private const string groupRuleTarget = "Group";

        /// <summary>
        /// Returns the rules for one plot. When styleContainer is given and has no style yet, this
        /// may set styleContainer.style and drop the rules that style now covers. pixelOutput is
        /// passed through to the style helpers.
        /// </summary>
        public static List<RuleBase> CreateRules(IChart chart,
            IPlot plot,
            IExpressionEvaluatorService expressionEvaluator,
            bool pixelOutput,
            ChartOptions styleContainer = null)
        {
            int seriesCount = plot.SeriesCount;
            int categoryCount = plot.CategoriesCount;
            var rules = new List<RuleBase>();

            // Buckets keyed by the hash returned from the style helpers, so points whose
            // properties build the same name/value string share one rule. Group and DataPoint
            // rules go into the same dictionary.
            var seriesPropertyMaps = new Dictionary<int, List<RuleEntry>>();
            // Plot-wide count of styled points per (series group, value definition) pair, later
            // compared with the count inside a single bucket.
            var pointCountPerKey = new Dictionary<(object seriesGroup, object valueDefinition), int>();
            // Points found for each series index; a series with a gap in any category blocks
            // collapsing and merging. Math.Max keeps a negative series count from sizing the array
            // below zero.
            int[] pointsPerSeries = new int[Math.Max(seriesCount, 0)];

            for (int categoryIndex = 0; categoryIndex < categoryCount; categoryIndex++)
            {
                // With no series nothing is created or counted, so every later check sees empty
                // counts.
                if (seriesCount <= 0)
                {
                    continue;
                }

                for (int seriesIndex = 0; seriesIndex < seriesCount; seriesIndex++)
                {
                    IPlotDataPoint dataPoint = plot.DataPointCollection[seriesIndex, categoryIndex];
                    // Missing points, and points whose series has no value definitions, get no
                    // rule and are not counted.
                    if (dataPoint == null || dataPoint.DataSeriesDefinition.Values.Count == 0)
                    {
                        continue;
                    }

                    var rule = new ChartRule
                    {
                        type = defaultRuleTarget,
                        actions = new List<RuleAction>()
                    };

                    PointRuleInfo pointValues = plot.Definition.GetPointValues(dataPoint, expressionEvaluator);
                    var pointCountKey = GetPointCountKey(pointValues);

                    // Increment-or-insert: the first point for a key stores 1 and each later one
                    // adds 1.
                    pointCountPerKey[pointCountKey] =
                        pointCountPerKey.TryGetValue(pointCountKey, out int currentCount)
                            ? currentCount + 1
                            : 1;
                    pointsPerSeries[seriesIndex]++;

                    var action = new RuleContext
                    {
                        properties = new List<PropertyEntry>()
                    };
                    // The hash comes from the property strings, not the rule object, so equal
                    // styling gives an equal bucket key.
                    int dataPointPropertiesHashCode = action.AddDataPointRuleStyles(dataPoint, plot, chart, pixelOutput);
                    rule.actions.Add(action);

                    // Grouped area and line plots move background and border styling into a
                    // separate Group rule per point, bucketed the same way.
                    if (HasGroupPointStyles(plot.Definition))
                    {
                        var groupRule = new ChartRule
                        {
                            type = groupRuleTarget,
                            actions = new List<RuleAction>()
                        };

                        var groupAction = new RuleContext
                        {
                            properties = new List<PropertyEntry>(),
                        };

                        int dataGroupPropertiesHashCode = groupAction.AddDataGroupRuleStyles(dataPoint,
                            plot,
                            chart,
                            pixelOutput);

                        groupRule.actions.Add(groupAction);

                        // A rule with no properties would change nothing, so it is not stored.
                        if (groupAction.properties.Count > 0)
                        {
                            if (seriesPropertyMaps.ContainsKey(dataGroupPropertiesHashCode))
                            {
                                seriesPropertyMaps[dataGroupPropertiesHashCode].Add(new RuleEntry
                                { Rule = groupRule, RulePointInfo = pointValues, SeriesIndex = seriesIndex });
                            }
                            else
                            {
                                seriesPropertyMaps
                                    .Add(dataGroupPropertiesHashCode,
                                        new List<RuleEntry>
                                        {
                                            new RuleEntry
                                            {
                                                Rule = groupRule,
                                                RulePointInfo = pointValues,
                                                SeriesIndex = seriesIndex
                                            }
                                        });
                            }
                        }
                    }

                    // Same bucketing as for the Group rule above, this time keyed by the DataPoint
                    // hash.
                    if (action.properties.Count > 0)
                    {
                        if (seriesPropertyMaps.ContainsKey(dataPointPropertiesHashCode))
                        {
                            seriesPropertyMaps[dataPointPropertiesHashCode].Add(new RuleEntry
                            { Rule = rule, RulePointInfo = pointValues, SeriesIndex = seriesIndex });
                        }
                        else
                        {
                            seriesPropertyMaps
                                .Add(dataPointPropertiesHashCode,
                                    new List<RuleEntry>
                                    {
                                        new RuleEntry
                                        {
                                            Rule = rule,
                                            RulePointInfo = pointValues,
                                            SeriesIndex = seriesIndex
                                        }
                                    });
                        }
                    }
                }
            }

            PlotStyle optimalPlotStyle = null;

            var dataSeriesRules = new List<ChartRule>();
            // Per-series Group rules are built only when the plot does not transform data. There
            // is one rule for each series that has value definitions, conditioned on that series'
            // value-definition info.
            if (!plot.Definition.ApplyDataTransform)
            {
                foreach (var series in plot.Definition.DataSeries.Where(s => s.Values.Count > 0))
                {
                    var rule = new ChartRule
                    {
                        type = groupRuleTarget,
                        actions = new List<RuleAction>()
                    };

                    PointRuleInfo seriesValueDefinition =
                        plot.Definition.AddSeriesValueDefinitinoInfo(series, expressionEvaluator);
                    rule.condition = new[] { seriesValueDefinition }.ConvertValueDefitionToRuleCondition();

                    var action = new RuleContext
                    {
                        properties = new List<PropertyEntry>(),
                        targetElement = groupRuleTarget
                    };

                    action.AddDataSeriesRuleStyles(series, plot.Definition, expressionEvaluator, pixelOutput);

                    rule.actions.Add(action);
                    dataSeriesRules.Add(rule);
                }

                // The series rules are folded into one plot style only when a container without a
                // style was given and every series produced a rule. TryCreatePlotStyle can still
                // return null, and then the series rules are emitted as ordinary rules.
                optimalPlotStyle = styleContainer != null
                                    && styleContainer.style == null
                                    && dataSeriesRules.Count == plot.Definition.DataSeries.Count
                    ? PlotStyleParser.TryCreatePlotStyle(dataSeriesRules)
                    : null;

                if (optimalPlotStyle == null)
                {
                    rules.AddRange(dataSeriesRules);
                }
            }

            // Point styling is then tried as a plot style too. Series rules are passed only when
            // they were emitted as rules, so their property names block a merge; series rules
            // already folded into the style are not checked.
            if (styleContainer != null && styleContainer.style == null)
            {
                if (TryMergeSeriesRules(plot.Definition,
                        seriesPropertyMaps,
                        categoryCount,
                        pointCountPerKey,
                        pointsPerSeries,
                        optimalPlotStyle == null ? dataSeriesRules : new List<ChartRule>(),
                        ref optimalPlotStyle))
                {
                    // All point styling now lives in the plot style, so no DataPoint or Group
                    // rules are produced.
                    seriesPropertyMaps.Clear();
                }
            }

            // optimalPlotStyle is only ever set while styleContainer is non-null, so the
            // assignment below has a target.
            if (optimalPlotStyle != null)
            {
                styleContainer.style = optimalPlotStyle;
            }

            foreach (var propertyMap in seriesPropertyMaps)
            {
                // Entries in one bucket have equal property strings, so the first entry's type and
                // action list stand for all of them. The action list is shared by reference, not
                // copied.
                var rule = new ChartRule
                {
                    type = propertyMap.Value.FirstOrDefault().Rule.type,
                    actions = propertyMap.Value.FirstOrDefault().Rule.actions
                };

                // A DataPoint bucket that covers every point of its groups and value definitions
                // gets a detail condition, and other DataPoint buckets list their points. Group
                // buckets always use the detail condition.
                if (rule.type == defaultRuleTarget && CanCollapseToDetailRule(propertyMap.Value,
                        plot.Definition,
                        categoryCount,
                        pointCountPerKey,
                        pointsPerSeries))
                {
                    rule.condition =
                        propertyMap.Value.Select(r => r.RulePointInfo).ConvertToDetailRuleCondition(plot);
                }
                else if (rule.type == defaultRuleTarget)
                {
                    rule.condition = propertyMap.Value.Select(r => r.RulePointInfo).ConvertToRuleCondition(plot);
                }
                else
                {
                    rule.condition = propertyMap.Value.Select(r => r.RulePointInfo)
                        .ConvertToDetailRuleCondition(plot);
                }

                rules.Add(rule);
            }
            // Sorting by type descending puts "Group" rules before "DataPoint" rules.
            // OrderByDescending is stable, so order within each type is kept.
            return rules.OrderByDescending(r => r.type).ToList();
        }

        /// <summary>
        /// Tells whether a bucket holds every point of each group/value-definition pair it touches.
        /// If so, the bucket can be written as a condition on those definitions instead of on each
        /// point. Example: a bucket with 4 entries for group G and value V, where
        /// pointCountPerKey[(G, V)] is 4, qualifies. If the plot has 5 points for (G, V), one is
        /// styled differently and the result is false.
        /// </summary>
        internal static bool CanCollapseToDetailRule(List<RuleEntry> sameValueRules,
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Plot plotDefinition,
            int categoryCount,
            Dictionary<(object seriesGroup, object valueDefinition), int> pointCountPerKey,
            int[] pointsPerSeries)
        {
            // A bucket with fewer entries than there are categories cannot span a full series.
            if (!SupportsPointRules(plotDefinition) || sameValueRules.Count < categoryCount)
            {
                return false;
            }

            var pointsPerKey = new Dictionary<(object seriesGroup, object valueDefinition), int>();
            var seriesGroups = new HashSet<object>();
            var valueDefinitions = new HashSet<object>();
            foreach (var ruleInfo in sameValueRules)
            {
                // Every series in the bucket must have a point in each category.
                if (pointsPerSeries[ruleInfo.SeriesIndex] != categoryCount)
                {
                    return false;
                }

                if (ruleInfo.RulePointInfo.ValueDefinition == null)
                {
                    return false;
                }

                var pointCountKey = GetPointCountKey(ruleInfo.RulePointInfo);
                pointsPerKey[pointCountKey] =
                    pointsPerKey.TryGetValue(pointCountKey, out int currentCount)
                        ? currentCount + 1
                        : 1;
                seriesGroups.Add(pointCountKey.seriesGroup);
                valueDefinitions.Add(pointCountKey.valueDefinition);
            }

            // Both branches test the same thing: for each pair of a seen group and a seen value
            // definition that occurs plot-wide, the bucket count must equal the plot-wide count.
            // The loop runs over the smaller of the cross product and the plot-wide keys, and the
            // long cast keeps the product from overflowing int. Example: 2 groups × 3 definitions
            // gives 6 pairs, fewer than 8 plot keys, so the first branch runs.
            if ((long)seriesGroups.Count * valueDefinitions.Count <= pointCountPerKey.Count)
            {
                foreach (var group in seriesGroups)
                {
                    foreach (var valueDefinition in valueDefinitions)
                    {
                        var pointCountKey = (group, valueDefinition);
                        // Pairs that never occur in the plot are skipped. An occurring pair fails
                        // if the bucket has none of its points or a different number.
                        if (pointCountPerKey.TryGetValue(pointCountKey, out int actualCount)
                            && (!pointsPerKey.TryGetValue(pointCountKey, out int createdCount) || createdCount != actualCount))
                        {
                            return false;
                        }
                    }
                }

                return true;
            }
            else
            {
                return pointCountPerKey.All(pointCount =>
                    !seriesGroups.Contains(pointCount.Key.Item1)
                    || !valueDefinitions.Contains(pointCount.Key.Item2)
                    || pointsPerKey.TryGetValue(pointCount.Key, out int createdCount) && createdCount == pointCount.Value);
            }
        }

        /// <summary>
        /// Tries to move the one shared set of point properties into the plot style. That needs a
        /// single bucket, supported point rules, full series, and a bucket that holds every counted
        /// point. On success plotStyle is set and true returned; on failure the plotStyle reference
        /// is not reassigned.
        /// </summary>
        internal static bool TryMergeSeriesRules(GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Plot plotDefinition,
            Dictionary<int, List<RuleEntry>> valuePropertiesMaps,
            int categoryCount,
            Dictionary<(object seriesGroup, object valueDefinition), int> pointCountPerKey,
            int[] pointsPerSeries,
            IReadOnlyList<ChartRule> dataSeriesRules,
            ref PlotStyle plotStyle)
        {
            // Any on an empty pointsPerSeries is false, so a plot with no series passes this
            // check.
            if (valuePropertiesMaps.Count != 1 ||
                !SupportsPointRules(plotDefinition) ||
                pointsPerSeries.Any(series => series != categoryCount))
            {
                return false;
            }

            var rulePointInfoAndRules = valuePropertiesMaps.Values.First();
            var rule = rulePointInfoAndRules[0].Rule;
            // Only a DataPoint bucket with one action qualifies, and its entry count must equal
            // the total points counted, so no point is left with other styling.
            if (rule.type != defaultRuleTarget
                || rule.actions.Count != 1
                || rulePointInfoAndRules.Count != pointCountPerKey.Values.Sum())
            {
                // Diferent styles for different series points.
                return false;
            }

            var properties = rule.actions[0].properties;
            // Names of properties set by the series rules passed in; the set is empty when an
            // empty list was passed.
            var seriesProperties = new HashSet<string>(dataSeriesRules
                .SelectMany(r => r.actions)
                .SelectMany(a => a.properties)
                .Select(p => p.name));
            if (properties.Any(property => seriesProperties.Contains(property.name)))
            {
                // Point properties are involving each series rules property, would not convert to one rule proeprty.
                return false;
            }

            // Point properties go on top of the plot style built from the series rules when there
            // is one, otherwise onto a new DefaultPlotStyle.
            var sharedPlotStyle = plotStyle ?? new DefaultPlotStyle();
            if (!PlotStyleParser.TryApplyProperties(sharedPlotStyle, properties))
            {
                return false;
            }

            plotStyle = sharedPlotStyle;
            return true;
        }

        /// <summary>
        /// Point-level collapsing and merging are ruled out for XY, data-transformed, bar, Gantt
        /// and pie plots.
        /// </summary>
        internal static bool SupportsPointRules(GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Plot plotDefinition)
        {
            return !plotDefinition.IsXYType() &&
                   !plotDefinition.ApplyDataTransform &&
                   !plotDefinition.Type.IsBarType() &&
                   plotDefinition.Type != PlotType.Gantt &&
                   !plotDefinition.Type.IsPieType();
        }

        /// <summary>
        /// Tuple keys compare both parts with Equals, so points sharing the same group and
        /// value-definition objects are counted together.
        /// </summary>
        private static (object seriesGroup, object valueDefinition) GetPointCountKey(PointRuleInfo pointValues)
        {
            return (pointValues.SeriesGroup, pointValues.ValueDefinition);
        }

        /// <summary>
        /// True for area, range area, radar area, line and radar line plots that have series
        /// groupings. For these plots RuleStyles leaves background and border out of DataPoint and
        /// series rules, and CreateRules emits Group rules instead.
        /// </summary>
        public static bool HasGroupPointStyles(GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Plot plotDefinition)
        {
            return plotDefinition.SeriesGroupings.Count > 0 &&
                   (plotDefinition.Type == PlotType.Area ||
                    plotDefinition.Type == PlotType.RangeArea ||
                    plotDefinition.Type == PlotType.RadarArea ||
                    plotDefinition.Type == PlotType.Line ||
                    plotDefinition.Type == PlotType.RadarLine);
        }
    }
}
