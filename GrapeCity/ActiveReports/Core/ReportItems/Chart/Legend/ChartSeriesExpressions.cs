/*
 * Rewrites a chart rule's condition into a report expression and attaches conditions or constant
 * values to one styling, label or tooltip property of a data series. ConvertToExpression runs the
 * condition through three passes in a fixed order: CurrentValue(...) calls become value
 * expressions, PreviousValue(...) calls become Previous(...) calls, and Chart! tokens are replaced
 * by the series' value expressions and the plot's grouping expressions. Any pass can return an
 * empty string, which means there is no usable condition. ApplyToDataSeries takes a condition
 * string and wraps the chosen property's current value in a Switch expression built from it.
 * ApplyConst writes a ready value into the same set of properties without any wrapping.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;
using System;
using System.Linq;
using System.Text.RegularExpressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Stateless helper; every member is static, so calls share no state apart from the public
    /// static pattern fields.
    /// </summary>
    internal class ChartSeriesExpressions
    {
        #region Templates

        /// <summary>
        /// Literal tokens that ToDataPointExpression and its helpers find by plain substring
        /// Replace. Chart!CurrentData and Chart!PreviousData are prefixes of the longer tokens, so
        /// the order of replacement decides which token a piece of text is read as.
        /// </summary>
        internal static class ChartTokens
        {
            public const string ChartCurrentData = "Chart!CurrentData";
            public const string ChartCurrentCategory = "Chart!CurrentCategory";
            public const string ChartCurrentDetail = "Chart!CurrentDetail";
            public const string ChartCurrentDataLower = "Chart!CurrentDataLower";
            public const string ChartCurrentDataUpper = "Chart!CurrentDataUpper";
            public const string ChartCurrentDataHigh = "Chart!CurrentDataHigh";
            public const string ChartCurrentDataLow = "Chart!CurrentDataLow";
            public const string ChartCurrentDataOpen = "Chart!CurrentDataOpen";
            public const string ChartCurrentDataClose = "Chart!CurrentDataClose";
            public const string ChartPreviousData = "Chart!PreviousData";
            public const string ChartPreviousCategory = "Chart!PreviousCategory";
            public const string ChartPreviousDataLower = "Chart!PreviousDataLower";
            public const string ChartPreviousDataUpper = "Chart!PreviousDataUpper";
            public const string ChartPreviousDataHigh = "Chart!PreviousDataHigh";
            public const string ChartPreviousDataLow = "Chart!PreviousDataLow";
            public const string ChartPreviousDataOpen = "Chart!PreviousDataOpen";
            public const string ChartPreviousDataClose = "Chart!PreviousDataClose";
        }
        #endregion

        #region Fields

        /// <summary>
        /// If a condition contains any of these substrings (case-sensitive), ConvertToExpression
        /// returns an empty string. The check looks only at the text, so the same words inside a
        /// string literal also reject the rule.
        /// </summary>
        public static string[] UnsupportedFunctions = { @"Chart!NextData", @"Chart!NextCategory", @"Chart!PreviousDetail", @"Chart!NextDetail", @"NextValue(" };
        /// <summary>
        /// Matches CurrentValue("Plot1") or CurrentValue("Plot1","high"). Group 1 is the plot name
        /// and group 2 is the optional second argument, which is empty when absent. No spaces are
        /// allowed around the comma.
        /// </summary>
        public static string CurrentValueRegex = @"CurrentValue\(""([^""]+)""(?:,""([^""]+)"")?\)";
        /// <summary>
        /// Same shape as CurrentValueRegex, but for PreviousValue calls.
        /// </summary>
        public static string PreviousValueRegex = @"PreviousValue\(""([^""]+)""(?:,""([^""]+)"")?\)";
        #endregion

        #region Static methods

        /// <summary>
        /// Replaces the property chosen by property with "=Switch(mark,true,current)", where
        /// current is the property's existing value rendered as text. For example, a constant
        /// background Red with mark X&gt;5 becomes =Switch(X&gt;5,true,"Red"). Properties not
        /// listed in the switch are left untouched.
        /// </summary>
        public static void ApplyToDataSeries(string mark, Definition.DataSeries series, Legacy.Definition.TargetProperty property, string format)
        {
            // Renders a property value as an argument. An empty or inherited value becomes the
            // quoted fallback e2, or the word null when there is no fallback. A constant value is
            // quoted. Any other value is inserted as its expression text.
            string toStyleOrNull(ExpressionInfo e1, ExpressionInfo e2 = null) => e1.IsEmptyString || e1.IsInheritedValue() ? e2 != null ? $"\"{e2.Expression}\"" : "null" : e1.IsConstant ? $"\"{e1.Expression}\"" : e1.Expression;

            // An empty mark means no condition, so the series is left exactly as it was.
            if (string.IsNullOrEmpty(mark))
                return;

            string switchExpr = "=Switch({0},true,{1})";

            switch (property)
            {
                case Legacy.Definition.TargetProperty.BackgroundColor:
                    var exprBgrnd = ExpressionInfo.FromString(string.Format(switchExpr, mark, toStyleOrNull(series.Style.BackgroundColor)));

                    series.Style.BackgroundColor = exprBgrnd;

                    break;
                case Legacy.Definition.TargetProperty.LineColor:

                    var exprColor = ExpressionInfo.FromString(string.Format(switchExpr, mark, toStyleOrNull(series.Style.Border.Color)));

                    // The border is rebuilt from its three parts so that only the colour changes
                    // and the existing style and width are carried over.
                    series.Style.Border = new Border(series.Style.Border.Style, series.Style.Border.Width, exprColor);

                    break;
                case Legacy.Definition.TargetProperty.LineStyle:

                    var exprStyle = ExpressionInfo.FromString(string.Format(switchExpr, mark, toStyleOrNull(series.Style.Border.Style)));

                    series.Style.Border = new Border(exprStyle, series.Style.Border.Width, series.Style.Border.Color);

                    break;
                case Legacy.Definition.TargetProperty.LineWidth:

                    // When the width is empty or inherited, "1pt" is used as the fallback, so the
                    // Switch always receives a concrete width rather than null.
                    var exprWidth = ExpressionInfo.FromString(string.Format(switchExpr, mark, toStyleOrNull(series.Style.Border.Width, (ExpressionInfo)"1pt")));

                    series.Style.Border = new Border(series.Style.Border.Style, exprWidth, series.Style.Border.Color);

                    break;
                case Legacy.Definition.TargetProperty.SymbolBackgroundColor:

                    var exprMBgrnd = ExpressionInfo.FromString(string.Format(switchExpr, mark, toStyleOrNull(series.Marker.Style.BackgroundColor)));

                    series.Marker.Style.BackgroundColor = exprMBgrnd;

                    break;
                case Legacy.Definition.TargetProperty.SymbolLineColor:

                    var exprMColor = ExpressionInfo.FromString(string.Format(switchExpr, mark, toStyleOrNull(series.Marker.Style.Border.Color)));

                    series.Marker.Style.Border = new Border(series.Marker.Style.Border.Style, series.Marker.Style.Border.Width, exprMColor);

                    break;
                case Legacy.Definition.TargetProperty.SymbolLineStyle:

                    var exprMStyle = ExpressionInfo.FromString(string.Format(switchExpr, mark, toStyleOrNull(series.Marker.Style.Border.Style)));

                    series.Marker.Style.Border = new Border(exprMStyle, series.Marker.Style.Border.Width, series.Marker.Style.Border.Color);

                    break;
                case Legacy.Definition.TargetProperty.SymbolLineWidth:

                    var exprMWidth = ExpressionInfo.FromString(string.Format(switchExpr, mark, toStyleOrNull(series.Marker.Style.Border.Width, (ExpressionInfo)"1pt")));

                    series.Marker.Style.Border = new Border(series.Marker.Style.Border.Style, exprMWidth, series.Marker.Style.Border.Color);

                    break;
                case Legacy.Definition.TargetProperty.LabelTemplate:

                    var exprLabel = ExpressionInfo.FromString(string.Format(switchExpr, mark, toStyleOrNull(series.Label.Value)));

                    series.Label.Value = exprLabel;
                    // The label format is overwritten with the format passed in, even when that
                    // format is empty.
                    series.Label.Style.Format = ExpressionInfo.FromString(format);

                    break;
                case Legacy.Definition.TargetProperty.TooltipTemplate:

                    var exprTip = ExpressionInfo.FromString(string.Format(switchExpr, mark, toStyleOrNull(series.ToolTip.Value)));

                    series.ToolTip.Value = exprTip;
                    // The tooltip format is replaced in the same way as the label format above.
                    series.ToolTip.Format = ExpressionInfo.FromString(format);

                    break;
            }
        }

        /// <summary>
        /// Uses the same mapping from target property to style slot as ApplyToDataSeries, but
        /// assigns value unchanged instead of building a Switch. A null value leaves the series
        /// unchanged.
        /// </summary>
        public static void ApplyConst(ExpressionInfo value, Definition.DataSeries series, Legacy.Definition.TargetProperty property, string format)
        {
            if (value == null)
                return;

            switch (property)
            {
                case Legacy.Definition.TargetProperty.BackgroundColor:
                    var exprBgrnd = value;

                    series.Style.BackgroundColor = exprBgrnd;

                    break;

                case Legacy.Definition.TargetProperty.LineColor:

                    var exprColor = value;

                    series.Style.Border = new Border(series.Style.Border.Style, series.Style.Border.Width, exprColor);

                    break;
                case Legacy.Definition.TargetProperty.LineStyle:

                    var exprStyle = value;

                    series.Style.Border = new Border(exprStyle, series.Style.Border.Width, series.Style.Border.Color);

                    break;
                case Legacy.Definition.TargetProperty.LineWidth:

                    var exprWidth = value;

                    series.Style.Border = new Border(series.Style.Border.Style, exprWidth, series.Style.Border.Color);

                    break;
                case Legacy.Definition.TargetProperty.SymbolBackgroundColor:

                    var exprMBgrnd = value;

                    series.Marker.Style.BackgroundColor = exprMBgrnd;

                    break;
                case Legacy.Definition.TargetProperty.SymbolLineColor:

                    var exprMColor = value;

                    series.Marker.Style.Border = new Border(series.Marker.Style.Border.Style, series.Marker.Style.Border.Width, exprMColor);

                    break;
                case Legacy.Definition.TargetProperty.SymbolLineStyle:

                    var exprMStyle = value;

                    series.Marker.Style.Border = new Border(exprMStyle, series.Marker.Style.Border.Width, series.Marker.Style.Border.Color);

                    break;
                case Legacy.Definition.TargetProperty.SymbolLineWidth:

                    var exprMWidth = value;

                    series.Marker.Style.Border = new Border(series.Marker.Style.Border.Style, exprMWidth, series.Marker.Style.Border.Color);

                    break;
                case Legacy.Definition.TargetProperty.LabelTemplate:

                    var exprLabel = value;

                    series.Label.Value = exprLabel;
                    series.Label.Style.Format = ExpressionInfo.FromString(format);

                    break;
                case Legacy.Definition.TargetProperty.TooltipTemplate:

                    var exprTip = value;

                    series.ToolTip.Value = exprTip;
                    series.ToolTip.Format = ExpressionInfo.FromString(format);

                    break;
            }
        }

        /// <summary>
        /// Returns an empty string when the rule has no properties to set or uses an unsupported
        /// function. Otherwise the condition passes through the CurrentValue, PreviousValue and
        /// token stages in that order. Each stage works on the previous stage's output, and an
        /// empty result from a stage makes ToDataPointExpression return empty.
        /// </summary>
        public static string ConvertToExpression(ChartRule rule, Definition.DataSeries dataSeries, Definition.Plot rdlPlot, Definition.Chart chart)
        {
            if (rule.RuleProperties.Count == 0)
                return string.Empty;

            if (UnsupportedFunctions.Any(_ => rule.Condition.Expression.Contains(_)))
                return string.Empty;

            var currRegex = new Regex(CurrentValueRegex);
            var prevRegex = new Regex(PreviousValueRegex);

            // CurrentValue calls are resolved first, so the PreviousValue pass and the token pass
            // see plain value expressions in their place.
            string expression = currRegex.Match(rule.Condition.Expression).Success ? ToCurrentValueExpression(rule.Condition, chart) : rule.Condition.Expression;
            expression = prevRegex.Match(expression).Success ? ToPreviousValueExpression((ExpressionInfo)expression, rdlPlot, chart) : expression;
            // Chart! tokens are replaced last, using the series being styled. Tokens that came
            // from CurrentValue or PreviousValue substitutions are also resolved here.
            expression = ToDataPointExpression((ExpressionInfo)expression, rdlPlot, dataSeries);
            return expression;
        }

        /// <summary>
        /// Without a category grouping there is no scope for Previous, so the text is returned with
        /// its PreviousValue calls still present. Otherwise each call becomes
        /// Previous(valueExpr,"Group"), scoped to the first category grouping. For example,
        /// PreviousValue("P1") with grouping Cat becomes Previous(&lt;first value of P1&gt;,"Cat").
        /// </summary>
        private static string ToPreviousValueExpression(ExpressionInfo expression, Definition.Plot plot, Definition.Chart chart)
        {
            if (plot.CategoryGroupings.Count == 0)
                return expression.Expression;

            string expr = expression.Expression;
            var prevRegex = new Regex(PreviousValueRegex);

            string gName = plot.CategoryGroupings.FirstOrDefault().Grouping.Name;
            string template = "Previous({0},\"" + gName + "\")";

            return ToSeriesExpression(expr, prevRegex.Match(expression.Expression), template, chart);
        }

        /// <summary>
        /// Replaces Chart!PreviousCategory with Previous(groupExpr,"Group"), using the first
        /// category grouping and its first group expression. It is called only when the plot has at
        /// least one category grouping.
        /// </summary>
        private static string ReplacePrevCategory(string expression, Definition.Plot plot)
        {
            string expr = expression;

            if (expression.Contains(ChartTokens.ChartPreviousCategory))
            {
                string gName = plot.CategoryGroupings.FirstOrDefault().Grouping.Name;
                string gExpr = plot.CategoryGroupings.FirstOrDefault()?.Grouping.GroupExpressions.FirstOrDefault().Expression;

                string template = $"Previous({gExpr},\"{gName}\")";

                expr = expr.Replace(ChartTokens.ChartPreviousCategory, template);
            }

            return expr;
        }

        /// <summary>
        /// Replaces templateValue with Previous(expr,"Group") scoped to the first category
        /// grouping. When the plot has no category grouping name, it uses Previous(expr) with no
        /// scope. Every caller in this class relies on the default cat = true.
        /// </summary>
        private static string ReplacePrevData(string templateValue, string expression, Definition.Plot plot, ExpressionInfo expr, bool cat = true)
        {
            string expr2 = expression;

            if (expression.Contains(templateValue))
            {
                string gName = plot.CategoryGroupings.FirstOrDefault()?.Grouping.Name;

                cat = !string.IsNullOrEmpty(gName) ? cat : false;

                string eName = expr.Expression;

                string template = cat ? $"Previous({eName},\"{gName}\")" : $"Previous({eName})";

                expr2 = expr2.Replace(templateValue, template);
            }

            return expr2;
        }

        /// <summary>
        /// The "{0}" template inserts each value expression as is, so CurrentValue("P1") becomes
        /// P1's first value expression text.
        /// </summary>
        private static string ToCurrentValueExpression(ExpressionInfo expression, Definition.Chart chart)
        {
            string expr = expression.Expression;
            var currRegex = new Regex(CurrentValueRegex);

            return ToSeriesExpression(expr, currRegex.Match(expression.Expression), "{0}", chart);
        }

        /// <summary>
        /// Walks the matches, which were found in the original text, and replaces each full match
        /// text in result with template applied to the resolved value expression. String.Replace
        /// changes every copy of the same call at once. An unknown plot name stops the walk and
        /// returns result with the remaining calls unchanged.
        /// </summary>
        private static string ToSeriesExpression(string expr, Match match, string template, Definition.Chart chart)
        {
            string result = expr;

            while (match.Success)
            {
                string plotName = match.Groups[1].Value;
                string serieName = match.Groups[2].Value;
                var rdlPlot = chart.Plots.Where(_ => _.Name == plotName).FirstOrDefault();

                if (rdlPlot == null)
                    return result;

                ExpressionInfo valueExpr;

                if (string.IsNullOrEmpty(serieName))
                {
                    // Only the first data series of the named plot is looked at. With no second
                    // argument, its first value is used.
                    valueExpr = rdlPlot.DataSeries.FirstOrDefault()?.Values.FirstOrDefault()?.Value;
                }
                else
                {
                    // Names are case-sensitive. high, lower and any unknown name use the first
                    // value, low uses the second, open uses the third, and close and upper use the
                    // last value.
                    switch (serieName)
                    {
                        case "high":
                            valueExpr = rdlPlot.DataSeries.FirstOrDefault()?.Values.FirstOrDefault()?.Value;
                            break;
                        case "low":
                            valueExpr = rdlPlot.DataSeries.FirstOrDefault()?.Values.Skip(1).FirstOrDefault()?.Value;
                            break;
                        case "open":
                            valueExpr = rdlPlot.DataSeries.FirstOrDefault()?.Values.Skip(2).FirstOrDefault()?.Value;
                            break;
                        case "close":
                            valueExpr = rdlPlot.DataSeries.FirstOrDefault()?.Values.LastOrDefault()?.Value;
                            break;
                        case "lower":
                            valueExpr = rdlPlot.DataSeries.FirstOrDefault()?.Values.FirstOrDefault()?.Value;
                            break;
                        case "upper":
                            valueExpr = rdlPlot.DataSeries.FirstOrDefault()?.Values.LastOrDefault()?.Value;
                            break;
                        default:
                            valueExpr = rdlPlot.DataSeries.FirstOrDefault()?.Values.FirstOrDefault()?.Value;
                            break;
                    }
                }

                // A missing value expression empties result. Later Replace calls on an empty
                // string change nothing, so the whole conversion ends up empty.
                result = valueExpr == null ? string.Empty : result.Replace(match.Groups[0].Value, string.Format(template, valueExpr.Expression));

                match = match.NextMatch();
            }

            return result;
        }

        /// <summary>
        /// Replaces Chart! tokens based on how many values the series has. One value is a single
        /// value. Two values are lower and upper. Three values are high, low and close. Four or
        /// more are high, low, open and close. An empty expression or a series with no values gives
        /// an empty string.
        /// </summary>
        private static string ToDataPointExpression(ExpressionInfo expression, Definition.Plot plot, Definition.DataSeries dataSeries)
        {
            if (string.IsNullOrEmpty((string)expression) || dataSeries.Values.Count == 0)
                return string.Empty;

            string expr = expression.Expression;

            // For XY plots, Chart!CurrentData means the second value (index 1). This is replaced
            // before any count-specific handling.
            if(plot.IsXYType())
            {
                expr = expr.Replace(ChartTokens.ChartCurrentData, dataSeries.Values[1]?.Value?.Expression);
            }

            if (plot.CategoryGroupings.Count > 0)
            {
                // The current category is the first group expression of the last category
                // grouping. The Previous helpers use the first grouping instead.
                expr = expr.Replace(ChartTokens.ChartCurrentCategory, plot.CategoryGroupings.Last().Grouping.GroupExpressions.FirstOrDefault()?.Expression);

                expr = ReplacePrevCategory(expr, plot);
            }

            if (plot.SeriesGroupings.Count > 0)
            {
                // The current detail is the first group expression of the first series grouping.
                expr = expr.Replace(ChartTokens.ChartCurrentDetail, plot.SeriesGroupings.First().Grouping.GroupExpressions.FirstOrDefault()?.Expression);
            }

            // Lower and Upper are replaced before the shorter Chart!CurrentData token, because
            // replacing CurrentData first would change the start of those longer tokens.
            if (dataSeries.Values.Count == 2)
            {
                expr = expr.Replace(ChartTokens.ChartCurrentDataLower, dataSeries.Values[0]?.Value?.Expression);
                expr = expr.Replace(ChartTokens.ChartCurrentDataUpper, dataSeries.Values[1]?.Value?.Expression);
                // For a range series, the current data value is the width of the range. With
                // values A and B, it becomes "(B-A)".
                expr = expr.Replace(ChartTokens.ChartCurrentData, $"({dataSeries.Values[1]?.Value?.Expression}-{dataSeries.Values[0]?.Value?.Expression})");

                expr = ReplacePrevData(ChartTokens.ChartPreviousDataLower, expr, plot, dataSeries.Values[0]?.Value);
                expr = ReplacePrevData(ChartTokens.ChartPreviousDataUpper, expr, plot, dataSeries.Values[1]?.Value);
            }

            // Values[0] and Values[1] are read as high and low whenever there are three or more
            // values.
            if (dataSeries.Values.Count > 2)
            {
                expr = expr.Replace(ChartTokens.ChartCurrentDataHigh, dataSeries.Values[0].Value?.Expression);
                expr = expr.Replace(ChartTokens.ChartCurrentDataLow, dataSeries.Values[1].Value?.Expression);

                expr = ReplacePrevData(ChartTokens.ChartPreviousDataHigh, expr, plot, dataSeries.Values[0].Value);
                expr = ReplacePrevData(ChartTokens.ChartPreviousDataLow, expr, plot, dataSeries.Values[1].Value);

                if (dataSeries.Values.Count > 3)
                {
                    expr = expr.Replace(ChartTokens.ChartCurrentDataOpen, dataSeries.Values[2].Value?.Expression);
                    expr = expr.Replace(ChartTokens.ChartCurrentDataClose, dataSeries.Values[3].Value?.Expression);

                    expr = ReplacePrevData(ChartTokens.ChartPreviousDataOpen, expr, plot, dataSeries.Values[2].Value);
                    expr = ReplacePrevData(ChartTokens.ChartPreviousDataClose, expr, plot, dataSeries.Values[3].Value);
                }
                else
                {
                    // With exactly three values, the third is treated as close.
                    // Chart!CurrentDataOpen and Chart!PreviousDataOpen are not replaced in this
                    // case.
                    expr = expr.Replace(ChartTokens.ChartCurrentDataClose, dataSeries.Values[2].Value?.Expression);

                    expr = ReplacePrevData(ChartTokens.ChartPreviousDataClose, expr, plot, dataSeries.Values[2].Value);
                }
            }

            // A single-value series maps Chart!CurrentData directly to its only value expression,
            // and Chart!PreviousData to Previous of that expression.
            if(dataSeries.Values.Count == 1)
            {
                expr = expr.Replace(ChartTokens.ChartCurrentData, dataSeries.Values.First().Value.Expression);
                expr = ReplacePrevData(ChartTokens.ChartPreviousData, expr, plot, dataSeries.Values.First().Value);
            }

            return expr;
        }

        #endregion
    }
}
