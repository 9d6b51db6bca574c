/*
 * Extension methods that fill a RuleAction's property list with style values. Each style is
 * written through AddRuleProperty, which adds the property and also returns its name and value as
 * text. The point and group methods append that text to a StringBuilder and return its hash, so
 * RuleBuilder can merge points with identical styles. Series rules take their values from the
 * series definition and evaluated expressions rather than from a rendered point, and their text is
 * not hashed.
 */
using System.Linq;
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.ActiveReports.Core.Rendering.Expressions;
using GrapeCity.Enterprise.Data.Expressions;
using System.Text;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class RuleStyles
    {
        const string defaultRuleTarget = "DataPoint";

        /// <summary>
        /// Sets the target to DataPoint and replaces the property list, so any properties already
        /// on the action are discarded.
        /// </summary>
        public static int AddDataPointRuleStyles(this RuleAction pointRule, IPlotDataPoint dataPoint, IPlot plot, IChart chart, bool consolidateProperties)
        {
            StringBuilder ruleString = new StringBuilder();

            pointRule.targetElement = defaultRuleTarget;
            pointRule.properties = new List<RuleProperty>();
            // Candlestick fills depend on open versus close, so they bypass the normal background
            // rules.
            if (plot.Definition.Type == PlotType.Candlestick)
            {
                AddCandlistickBackgroundRule(ruleString, pointRule, dataPoint, plot);
                ruleString.AppendBorderRules(pointRule, dataPoint, plot, consolidateProperties);
            }
            else if (RuleBuilder.HasGroupPointStyles(plot.Definition) == false)
            {
                // When group point styles apply, background and border are skipped here and are
                // left to AddDataGroupRuleStyles.
                if (plot.Definition.SupportsPointBackground)
                {
                    ruleString.AppendBackgroundRules(pointRule, dataPoint, plot);
                }
                if (plot.Definition.SupportsPointBorders)
                {
                    ruleString.AppendBorderRules(pointRule, dataPoint, plot, consolidateProperties);
                }
            }
            // Labels, markers and tooltips are added for every plot type.
            ruleString.AppendLabelRules(pointRule, dataPoint, plot, chart, consolidateProperties);
            ruleString.AppendMarkerRules(pointRule, dataPoint, plot, consolidateProperties);
            ruleString.AppendToolTipRules(pointRule, dataPoint, plot, chart);

            // With a data transform, the point's opacity is applied to both fill and stroke.
            if (plot.Definition.ApplyDataTransform)
            {
                ruleString.Append(pointRule.AddRuleProperty("style.fillOpacity", dataPoint.Opacity));
                ruleString.Append(pointRule.AddRuleProperty("style.strokeOpacity", dataPoint.Opacity));
            }

            // For example, a fill of Red adds "style.fillRed" to the text before it is hashed.
            return ruleString.ToString().GetHashCode();
        }

        /// <summary>
        /// Called from RuleBuilder only when HasGroupPointStyles is true; it writes background and
        /// border only when the plot cannot draw them per point.
        /// </summary>
        public static int AddDataGroupRuleStyles(this RuleAction groupRule, IPlotDataPoint dataPoint, IPlot plot, IChart chart, bool consolidateProperties)
        {
            const string groupRuleTarget = "Group";
            StringBuilder ruleString = new StringBuilder();
            groupRule.targetElement = groupRuleTarget;

            groupRule.properties = new List<RuleProperty>();
            if (!plot.Definition.SupportsPointBackground)
            {
                ruleString.AppendBackgroundRules(groupRule, dataPoint, plot);
            }
            if (!plot.Definition.SupportsPointBorders)
            {
                ruleString.AppendBorderRules(groupRule, dataPoint, plot, consolidateProperties);
            }
            return ruleString.ToString().GetHashCode();
        }

        public static void AddCandlistickBackgroundRule(this StringBuilder str, RuleAction rule, IPlotDataPoint dataPoint, IPlot plot)
        {
            // For candlestick charts the body is filled only when the open value is greater than the close value.
            // Otherwise, it is not filled with any color.
            if (dataPoint.DataValues.Length > 3)
            {
                // At least four values are needed; indices 2 and 3 are read as open and close, and
                // a null in either leaves the body unfilled.
                var openValue = dataPoint.DataValues[2];
                var closeValue = dataPoint.DataValues[3];
                if (openValue == null || closeValue == null)
                {
                    return;
                }

                // Values of the same type are compared directly, and a same-typed value that is
                // not IComparable throws ArgumentException.
                if (openValue.GetType() == closeValue.GetType())
                {
                    var open = openValue as System.IComparable ?? throw new System.ArgumentException("Both values must be comparable.");
                    var close = closeValue as System.IComparable ?? throw new System.ArgumentException("Both values must be comparable.");

                    if (open.CompareTo(close) > 0)
                    {
                        str.Append(rule.AddRuleProperty("style.fill", dataPoint.Style.BackgroundColor));
                    }
                }
                else if (openValue is System.IConvertible open && closeValue is System.IConvertible close &&
                    System.Convert.ToDouble(open) > System.Convert.ToDouble(close))
                {
                    // Values of different types are compared as doubles when both are
                    // IConvertible: open int 12 and close double 10.5 give 12 > 10.5, so the body
                    // is filled.
                    str.Append(rule.AddRuleProperty("style.fill", dataPoint.Style.BackgroundColor));
                }
            }
        }

        public static void AddDataSeriesRuleStyles(this RuleAction svgRuleStyle, DataSeries plotSeries, Plot plot, IExpressionEvaluatorService exprEvaluator, bool consolidateProperties)
        {
            // Line and radar line plots keep series styles under lineStyle, for example
            // "style.lineStyle.fillOpacity".
            var styleRootPath = "style.";
            if (plot.Type == PlotType.Line || plot.Type == PlotType.RadarLine)
            {
                styleRootPath = "style.lineStyle.";
            }

            // The returned text is ignored here because series rules are not merged by hash.
            svgRuleStyle.AddRuleProperty(styleRootPath + "fillOpacity", plotSeries.Opacity);
            svgRuleStyle.AddRuleProperty(styleRootPath + "strokeOpacity", plotSeries.Opacity);

            if (plotSeries.Marker.Visible && plot.SupportsPointMarkers)
            {
                svgRuleStyle.AddRuleProperty("style.symbolStyle.fillOpacity", plotSeries.Marker.Opacity);
                svgRuleStyle.AddRuleProperty("style.symbolStyle.strokeOpacity", plotSeries.Marker.BorderOpacity);
                svgRuleStyle.AddRuleProperty("style.symbolSize", plotSeries.Marker.Size);
                svgRuleStyle.AddRuleProperty("style.symbolShape", plotSeries.Marker.Shape.ToString());
            }
            else
            {
                // A hidden or unsupported marker still gets a size-10 symbol, but with no stroke
                // and transparent colors, so nothing is drawn.
                svgRuleStyle.AddRuleProperty("style.symbolSize", 10);
                svgRuleStyle.AddRuleProperty("style.symbolStyle.strokeWidth", 0);
                svgRuleStyle.AddRuleProperty("style.symbolStyle.fill", "transparent");
                svgRuleStyle.AddRuleProperty("style.symbolStyle.stroke", "transparent");
            }

            if (RuleBuilder.HasGroupPointStyles(plot) == false)
            {
                // The series fill is written only when the plot cannot fill per point and the
                // series color is neither empty nor inherited.
                if (plot.SupportsPointBackground == false && !plotSeries.Style.BackgroundColor.IsNullOrEmpty() && !plotSeries.Style.BackgroundColor.IsInheritedValue())
                {
                    svgRuleStyle.AddRuleProperty(styleRootPath + "fill", exprEvaluator.Evaluate(plotSeries.Style.BackgroundColor));
                }
            }
            // Border styles go on the series only when neither point rules nor group rules carry
            // them.
            if (plot.SupportsPointBorders == false && RuleBuilder.HasGroupPointStyles(plot) == false)
            {
                var borderStyle = exprEvaluator.Evaluate<BorderDrawingStyle>(plotSeries.Style.Border.Style);
                if (borderStyle != BorderDrawingStyle.None)
                {
                    if (!plotSeries.Style.BorderColor.Default.IsNullOrEmpty() && !plotSeries.Style.BorderColor.Default.IsInheritedValue())
                    {
                        svgRuleStyle.AddRuleProperty(styleRootPath + "stroke", exprEvaluator.Evaluate(plotSeries.Style.BorderColor.Default));
                    }
                    // The width defaults to 1pt unless the series sets its own width, which is
                    // evaluated and parsed as a length.
                    var borderWidth = new Length("1pt");
                    if (!plotSeries.Style.Border.Width.IsInheritedValue())
                    {
                        Length.TryParse(exprEvaluator.Evaluate<string>(plotSeries.Style.Border.Width), out borderWidth);
                    }
                    // Twips divided by 15 gives pixels at 96 dpi: 1pt is 20 twips, so strokeWidth
                    // is 20 / 15 ≈ 1.33.
                    var strokeWidth = borderWidth.ToTwips() / 15f;
                    // With consolidateProperties the dash pattern scales with the stroke width;
                    // otherwise the unscaled pattern is used.
                    var dashArrayMultiplier = consolidateProperties ? strokeWidth : 1f;
                    svgRuleStyle.AddRuleProperty(styleRootPath + "strokeWidth", strokeWidth);
                    svgRuleStyle.AddRuleProperty(styleRootPath + "strokeDasharray", LineStyleHelper.GetDashArray(borderStyle, dashArrayMultiplier));
                }
                else
                {
                    // Plot types are matched by name, so every type whose name contains "Bubble"
                    // or "Scatter" takes these branches.
                    if (plot.Type.ToString().Contains("Bubble"))
                    {
                        // For bubble charts the series border is hidden unless a series uses an X, dash or plus marker.
                        if (plot.DataSeries.Any(s => s.Marker.Shape == MarkerShape.X || s.Marker.Shape == MarkerShape.Dash || s.Marker.Shape == MarkerShape.Plus) == false)
                        {
                            svgRuleStyle.AddRuleProperty(styleRootPath + "strokeWidth", 0);
                        }
                    }
                    else if (!plot.Type.ToString().Contains("Scatter"))
                    {
                        // Other plots that are not scatter plots and have no border style get
                        // stroke width 0; scatter plots get no stroke width property at all.
                        svgRuleStyle.AddRuleProperty(styleRootPath + "strokeWidth", 0);
                    }
                }
            }
        }
        public static string AddRuleProperty(this RuleAction svgRuleStyle, string propertyId, object propertyValue)
        {
            // Null values and values whose text is empty are skipped, but 0 and false are still
            // added because their text is not empty.
            if (!string.IsNullOrEmpty(propertyValue?.ToString()))
            {
                svgRuleStyle.properties.Add(new RuleActionProperty { name = propertyId, value = propertyValue });
            }
            // The returned text includes the name even for skipped values: a null fill returns
            // just "style.fill", which still goes into the style hash.
            return propertyId + propertyValue?.ToString();
        }


    }
}
