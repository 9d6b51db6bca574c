/*
 * Builds the list of style rules for one plot. Each data point's style properties go into a
 * DataPoint rule, and grouped line and area plots also get a Group rule per point. Points whose
 * style text hashes to the same value are merged into one rule whose condition covers all of them.
 * Series-level Group rules are added unless the plot applies its own data transform, and the
 * result is sorted so Group rules come first. The RuleStyles methods fill each rule action and
 * return the hash used as the merge key.
 */
using System.Linq;
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.Rendering;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class RuleBuilder
    {
        private const string defaultRuleTarget = "DataPoint";
        private const string groupRuleTarget = "Group";

        /// <summary>
        /// consolidateProperties is passed on to the style methods, where it decides whether border
        /// dash arrays scale with the stroke width.
        /// </summary>
        public static List<IRule> CreateRules(IChart chart, IPlot plot, IExpressionEvaluatorService exprEvaluator, bool consolidateProperties)
        {
            var seriesCount = plot.SeriesCount;
            var categoriesCount = plot.CategoriesCount;
            List<IRule> rules = new List<IRule>();

            // Maps a style hash to every point that produced it; DataPoint and Group bindings
            // share this one dictionary.
            var groupRules = new Dictionary<int, List<RuleBinding>>();

            // Create DataGroupRule and DataPointRule per plot point
            for (var catIndex = 0; catIndex < categoriesCount; catIndex++)
            {
                if (seriesCount > 0)
                {
                    for (int seriesIndex = 0; seriesIndex < seriesCount; seriesIndex++)
                    {
                        IPlotDataPoint dataPoint = plot.DataPointCollection[seriesIndex, catIndex];
                        // Skips empty cells of the series-by-category grid and points whose series
                        // has no values.
                        if (dataPoint == null || dataPoint.DataSeriesDefinition.Values.Count == 0)
                            continue;

                        Rule pointRule = new Rule { type = defaultRuleTarget, actions = new List<IRuleAction>() };
                        DataPointInfo valuesInfo = SeriesInfoBuilder.GetPointValues(plot.Definition, dataPoint, exprEvaluator);
                        RuleAction pointStyles = new RuleAction { properties = new List<RuleProperty>() };
                        // The returned id is the hash of the concatenated property names and
                        // values, so two points with identical styles get the same id.
                        int ruleStringId = pointStyles.AddDataPointRuleStyles(dataPoint, plot, chart, consolidateProperties);
                        pointRule.actions.Add(pointStyles);

                        // Grouped line and area plots draw background and border per series group,
                        // so those styles go into a separate Group rule.
                        if (HasGroupPointStyles(plot.Definition))
                        {
                            var groupRule = new Rule();
                            var groupRuleStyles = new RuleAction() { properties = new List<RuleProperty>() };
                            groupRule.type = groupRuleTarget;
                            groupRule.actions = new List<IRuleAction>();

                            var groupStringId = groupRuleStyles.AddDataGroupRuleStyles(dataPoint, plot, chart, consolidateProperties);
                            groupRule.actions.Add(groupRuleStyles);
                            // A Group rule with no properties is dropped and never enters the
                            // dictionary.
                            if (groupRuleStyles.properties.Count > 0)
                            {
                                if (groupRules.ContainsKey(groupStringId))
                                {
                                    groupRules[groupStringId].Add(new RuleBinding { Rule = groupRule, RulePointInfo = valuesInfo });
                                }
                                else
                                {
                                    groupRules.Add(groupStringId, new List<RuleBinding> { new RuleBinding { Rule = groupRule, RulePointInfo = valuesInfo } });
                                }
                            }
                        }

                        // Likewise a point rule is kept only when it produced at least one
                        // property.
                        if (pointStyles.properties.Count > 0)
                        {
                            if (groupRules.ContainsKey(ruleStringId))
                            {
                                groupRules[ruleStringId].Add(new RuleBinding { Rule = pointRule, RulePointInfo = valuesInfo });
                            }
                            else
                            {
                                groupRules.Add(ruleStringId, new List<RuleBinding> { new RuleBinding { Rule = pointRule, RulePointInfo = valuesInfo } });
                            }
                        }
                    }
                }
            }

            // Create DataSeriesRule rules per plot data group (per series)
            // #278405 Skip creating Data rules if ApplyDataTransform is true. 
            // This is required as the required styling for charts is already defined by user.
            if (!plot.Definition.ApplyDataTransform)
            {
                // Series without values get no rule, as in the point loop above.
                foreach (var plotSeries in plot.Definition.DataSeries.Where(s => s.Values.Count > 0))
                {
                    var dataRule = new Rule();
                    dataRule.type = groupRuleTarget;
                    dataRule.actions = new List<IRuleAction>();
                    var ruleValues = SeriesInfoBuilder.AddSeriesValueDefinitinoInfo(plot.Definition, plotSeries, exprEvaluator);
                    // The series rule's condition is built from the series definition alone,
                    // wrapped as a one-item list.
                    dataRule.condition = SeriesInfoBuilder.ConvertValueDefitionToRuleCondition(new SingleItemList<DataPointInfo>(ruleValues));
                    var styleRule = new RuleAction { properties = new List<RuleProperty>(), targetElement = groupRuleTarget };
                    styleRule.AddDataSeriesRuleStyles(plotSeries, plot.Definition, exprEvaluator, consolidateProperties);
                    dataRule.actions.Add(styleRule);
                    rules.Add(dataRule);

                }
            }

            // Create rule groups
            foreach (var ruleGroup in groupRules)
            {
                Rule rule = new Rule();
                // Each list was created with one binding, so FirstOrDefault does not return null
                // here; the first binding's type and actions stand for the whole list, whose
                // bindings all share one style hash.
                rule.type = ruleGroup.Value.FirstOrDefault().Rule.type;
                rule.actions = ruleGroup.Value.FirstOrDefault().Rule.actions;

                // DataPoint lists get a condition over the point values, and other lists get a
                // detail condition from the same point infos.
                if (rule.type == defaultRuleTarget)
                {
                    rule.condition = SeriesInfoBuilder.ConvertToRuleCondition(ruleGroup.Value.Select(r => r.RulePointInfo), plot);
                }
                else
                {
                    rule.condition = SeriesInfoBuilder.ConvertToDetailRuleCondition(ruleGroup.Value.Select(r => r.RulePointInfo), plot);
                }
                rules.Add(rule);
            }

            // The ordering compares type strings, and "Group" sorts after "DataPoint", so
            // descending order puts Group rules first; OrderByDescending keeps the existing order
            // among equal types.
            return rules.OrderByDescending(r => r.type).ToList(); // Move groups first.
        }

        /// <summary>
        /// Returns true only for an Area, RangeArea, RadarArea, Line or RadarLine plot with at
        /// least one series grouping; RuleStyles then leaves background and border out of point
        /// rules and writes the ones the plot cannot draw per point into group rules.
        /// </summary>
        public static bool HasGroupPointStyles(Plot plot)
        {
            if (plot.SeriesGroupings.Count > 0)
            {
                if (plot.Type == PlotType.Area ||
                    plot.Type == PlotType.RangeArea ||
                    plot.Type == PlotType.RadarArea ||
                    plot.Type == PlotType.Line ||
                    plot.Type == PlotType.RadarLine)
                {
                    return true;
                }
            }
            return false;
        }
    }
}
