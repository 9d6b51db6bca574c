/*
 * Fills rule actions with style properties for data points, point groups and whole series, as
 * name/value pairs used by RuleBuilder. The point and group methods reset the action's target and
 * property list and add their properties. Each then returns a hash of the concatenated name and
 * value strings, which RuleBuilder uses to put identically styled points into one rule.
 * AddRuleProperty adds a property only when its value's string form is non-empty.
 */
using System.Linq;
using System.Text;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Core.Rendering.Expressions;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal static class RuleStyles
    {
        private const string defaultRuleTarget = "DataPoint";

        /// <summary>
        /// Background and borders are added here only when the plot has no grouped point styles,
        /// while candlestick plots get a conditional fill plus borders instead. Labels, markers and
        /// tooltips are added for every point, and opacity only for data-transformed plots.
        /// </summary>
        public static int AddDataPointRuleStyles(this RuleContext action,
            IPlotDataPoint dataPoint,
            IPlot plot,
            IChart chart,
            bool pixelOutput)
        {
            StringBuilder hashCodeBuilder = new StringBuilder();
            action.targetElement = defaultRuleTarget;
            // Replaces any list the caller set, so the action holds only this point's properties.
            action.properties = new System.Collections.Generic.List<PropertyEntry>();

            if (plot.Definition.Type == PlotType.Candlestick)
            {
                hashCodeBuilder.AddCandlistickBackgroundRule(action, dataPoint, plot);
                hashCodeBuilder.AppendBorderRules(action, dataPoint, plot, pixelOutput);
            }
            else if (!RuleBuilder.HasGroupPointStyles(plot.Definition))
            {
                if (plot.Definition.SupportsPointBackground)
                {
                    hashCodeBuilder.AppendBackgroundRules(action, dataPoint, plot);
                }

                if (plot.Definition.SupportsPointBorders)
                {
                    hashCodeBuilder.AppendBorderRules(action, dataPoint, plot, pixelOutput);
                }
            }

            hashCodeBuilder.AppendLabelRules(action, dataPoint, plot, chart, pixelOutput);
            hashCodeBuilder.AppendMarkerRules(action, dataPoint, plot, pixelOutput);
            hashCodeBuilder.AppendToolTipRules(action, dataPoint, plot, chart);

            if (plot.Definition.ApplyDataTransform)
            {
                hashCodeBuilder.Append(action.AddRuleProperty("style.fillOpacity", dataPoint.Opacity));
                hashCodeBuilder.Append(action.AddRuleProperty("style.strokeOpacity", dataPoint.Opacity));
            }
            // Equal property strings give equal hashes, which is what RuleBuilder relies on when
            // grouping points.
            return hashCodeBuilder.ToString().GetHashCode();
        }

        /// <summary>
        /// Complements the point styles for grouped plots: background is added when the plot type
        /// has no per-point background, and borders when it has no per-point borders.
        /// </summary>
        public static int AddDataGroupRuleStyles(this RuleContext action,
            IPlotDataPoint dataPoint,
            IPlot plot,
            IChart chart,
            bool pixelOutput)
        {
            StringBuilder hashCodeBuilder = new StringBuilder();
            action.targetElement = "Group";
            action.properties = new System.Collections.Generic.List<PropertyEntry>();
            if (!plot.Definition.SupportsPointBackground)
            {
                hashCodeBuilder.AppendBackgroundRules(action, dataPoint, plot);
            }

            if (!plot.Definition.SupportsPointBorders)
            {
                hashCodeBuilder.AppendBorderRules(action, dataPoint, plot, pixelOutput);
            }
            return hashCodeBuilder.ToString().GetHashCode();
        }

        /// <summary>
        /// Adds the point's background colour as fill only when the third data value is greater
        /// than the fourth. Fewer than four values, or a null in either, adds nothing. Example:
        /// 12.5 and 10.0 are both double, CompareTo is positive, and style.fill is added.
        /// </summary>
        public static void AddCandlistickBackgroundRule(this StringBuilder hashCodeBuilder,
            RuleContext action,
            IPlotDataPoint dataPoint,
            IPlot plot)
        {
            // background rule
            if (dataPoint.DataValues.Length > 3)
            {
                object dValue = dataPoint.DataValues[2];
                object aValue = dataPoint.DataValues[3];
                if (dValue == null || aValue == null)
                {
                    return;
                }

                // Values of the same runtime type are compared directly, so that type must
                // implement IComparable or an ArgumentException is thrown.
                if (dValue.GetType() == aValue.GetType())
                {
                    if (!(dValue is System.IComparable comparable1 && aValue is System.IComparable comparable2))
                    {
                        throw new System.ArgumentException("Both values must be comparable.");
                    }

                    if (comparable1.CompareTo(comparable2) > 0)
                    {
                        hashCodeBuilder.Append(action.AddRuleProperty("style.fill", dataPoint.Style.BackgroundColor));
                    }
                }
                else
                {
                    if (dValue is System.IConvertible convertible1 &&
                        aValue is System.IConvertible convertible2 &&
                        System.Convert.ToDouble(convertible1) > System.Convert.ToDouble(convertible2))
                    {
                        hashCodeBuilder.Append(action.AddRuleProperty("style.fill", dataPoint.Style.BackgroundColor));
                    }
                }
            }
        }

        /// <summary>
        /// Builds one series' style: opacity, marker symbol settings, and, for plots without
        /// grouped point styles, the background and border the plot type does not draw per point.
        /// Unlike the point methods it returns nothing and keeps the action's existing property
        /// list.
        /// </summary>
        public static void AddDataSeriesRuleStyles(this RuleContext action,
            Definition.DataSeries series,
            Definition.Plot plot,
            IExpressionEvaluatorService expressionEvaluator,
            bool pixelOutput)
        {
            string stylePropertyPath = "style.";
            // Line and radar line plots put series fill and stroke under the lineStyle sub-object.
            if (plot.Type == PlotType.Line || plot.Type == PlotType.RadarLine)
            {
                stylePropertyPath = "style.lineStyle.";
            }

            action.AddRuleProperty(stylePropertyPath + "fillOpacity", series.Opacity);
            action.AddRuleProperty(stylePropertyPath + "strokeOpacity", series.Opacity);

            if (series.Marker.Visible && plot.SupportsPointMarkers)
            {
                action.AddRuleProperty("style.symbolStyle.fillOpacity", series.Marker.Opacity);
                action.AddRuleProperty("style.symbolStyle.strokeOpacity", series.Marker.BorderOpacity);
                action.AddRuleProperty("style.symbolSize", series.Marker.Size);
                action.AddRuleProperty("style.symbolShape", series.Marker.Shape.ToString());
            }
            else
            {
                // Without a visible, supported marker the symbol keeps a size but is drawn
                // invisibly, with transparent fill and stroke and zero stroke width.
                action.AddRuleProperty("style.symbolSize", 10);
                action.AddRuleProperty("style.symbolStyle.strokeWidth", 0);
                action.AddRuleProperty("style.symbolStyle.fill", "transparent");
                action.AddRuleProperty("style.symbolStyle.stroke", "transparent");
            }

            if (!RuleBuilder.HasGroupPointStyles(plot))
            {
                // Empty or inherited background colours are not written.
                if (!plot.SupportsPointBackground && !series.Style.BackgroundColor.IsNullOrEmpty() && !series.Style.BackgroundColor.IsInheritedValue())
                {
                    action.AddRuleProperty(stylePropertyPath + "fill", expressionEvaluator.Evaluate(series.Style.BackgroundColor));
                }

                if (!plot.SupportsPointBorders)
                {
                    if (expressionEvaluator.Evaluate<BorderDrawingStyle>(series.Style.Border.Style) != BorderDrawingStyle.None)
                    {
                        if (!series.Style.BorderColor.Default.IsNullOrEmpty() && !series.Style.BorderColor.Default.IsInheritedValue())
                        {
                            action.AddRuleProperty(stylePropertyPath + "stroke", expressionEvaluator.Evaluate(series.Style.BorderColor.Default));
                        }

                        // Width is 1pt when the series inherits it. Pixels are twips divided by
                        // 15, so 1pt is 20 twips, or about 1.33 px.
                        Length borderWidth = new Length("1pt");
                        if (!series.Style.Border.Width.IsInheritedValue())
                        {
                            Length.TryParse(expressionEvaluator.Evaluate<string>(series.Style.Border.Width), out borderWidth);
                        }

                        float borderWidthInPixels = borderWidth.ToTwips() / 15f;
                        // For pixel output the dash pattern is scaled by the pixel stroke width;
                        // otherwise it is used at scale 1.
                        float dynamicPaddingMultipler = pixelOutput ? borderWidthInPixels : 1;
                        action.AddRuleProperty(stylePropertyPath + "strokeWidth", borderWidthInPixels);
                        action.AddRuleProperty(stylePropertyPath + "strokeDasharray", LineStyleFactory.GetDashArray(expressionEvaluator.Evaluate<BorderDrawingStyle>(series.Style.Border.Style), dynamicPaddingMultipler));

                        return;
                    }
                    else if (plot.Type.ToString().Contains("Bubble"))
                    {
                        if (!plot.DataSeries.Any(s => s.Marker.Shape == MarkerShape.X || s.Marker.Shape == MarkerShape.Dash || s.Marker.Shape == MarkerShape.Plus))
                        {
                            action.AddRuleProperty(stylePropertyPath + "strokeWidth", 0);
                            return;
                        }
                    }
                    else if (!plot.Type.ToString().Contains("Scatter"))
                    {
                        action.AddRuleProperty(stylePropertyPath + "strokeWidth", 0);
                    }
                }
            }
        }

        /// <summary>
        /// Returns the name followed by the value's string, whether or not the property was added;
        /// callers append it to their hash string. For example, ("style.symbolSize", 10) gives
        /// "style.symbolSize10", and a null value gives just the name.
        /// </summary>
        public static string AddRuleProperty(this RuleContext rule, string name, object value)
        {
            if (!string.IsNullOrEmpty(value?.ToString()))
            {
                rule.properties.Add(new StyleRuleProperty { name = name, value = value });
            }

            return name + value?.ToString();
        }
    }
}
