/*
 * Extension methods on StringBuilder that turn one plot data point's data label, tooltip, marker,
 * border and background settings into rule property text. Each method appends whatever
 * RuleAction.AddRuleProperty returns for a property path and value, so calls on one builder
 * accumulate in call order and nothing is ever cleared. Label and tooltip templates depend on the
 * plot having more than one data series. The connector, marker and border sections read
 * DefaultBorderStyle into BorderDrawingStyle by name, then write either full stroke properties or
 * a zeroed or placeholder set.
 */
using GrapeCity.ActiveReports.PageReportModel;
using System.Text;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class RuleWriters
    {
        /// <summary>
        /// The consolidateProperties flag is not read here and is only forwarded to
        /// LineStyleHelper.GetLineStyle. When a label value exists, DataLabel.Style and
        /// DataLabel.ConnectingLine are dereferenced without null checks.
        /// </summary>
        public static void AppendLabelRules(this StringBuilder str, RuleAction rule, IPlotDataPoint dataPoint, IPlot plot, IChart chart, bool consolidateProperties)
        {
            // The null-conditional check sends both a null DataLabel and a null Value to the else
            // branch.
            if (dataPoint.DataLabel?.Value != null)
            {
                // Text templates are only written when there is more than one series, otherwise
                // none is set.
                if (plot.Definition.DataSeries.Count > 1)
                {
                    // Style.Format wins when it is non-empty. With a null or "" format,
                    // NumericFormatHelper derives a mask from the label value itself, and
                    // TextFormatter then applies that mask with the chart passed as context.
                    var formatMask = string.IsNullOrEmpty(dataPoint.DataLabel.Style.Format) ? NumericFormatHelper.GetNumericFormat(dataPoint.DataLabel.Value) : dataPoint.DataLabel.Style.Format;
                    var labelFormat = TextFormatter.GetFormattedText(dataPoint.DataLabel.Value, formatMask, chart);
                    str.Append(rule.AddRuleProperty("text.template", labelFormat));
                }
                // Position and line position are written as their enum member names through
                // ToString.
                str.Append(rule.AddRuleProperty("text.position", dataPoint.DataLabel.TextPosition.ToString()));
                str.Append(rule.AddRuleProperty("text.linePosition", dataPoint.DataLabel.LinePosition.ToString()));
                str.Append(rule.AddRuleProperty("text.offset", dataPoint.DataLabel.Offset));

                // The label's text style, frame line style and background all come from the same
                // DataLabel.Style object.
                var dlTextStyle = TextStyleFactory.GetTextStyle(dataPoint.DataLabel.Style);
                // The label frame and the connector below pass "Black" as the third argument,
                // while the marker and border methods pass null there.
                var dlLineStyle = LineStyleHelper.GetLineStyle(dataPoint.DataLabel.Style, consolidateProperties, "Black");
                // The label background goes through CreateColorOption, whereas the marker and
                // point fills pass BackgroundColor to AddRuleProperty unchanged.
                var dlBackground = ChartUtility.CreateColorOption(dataPoint.DataLabel.Style.BackgroundColor);

                str.Append(rule.AddRuleProperty("text.style.fill", dlBackground));
                // The cast assumes GetLineStyle returned a ColorValue2 stroke. Any other type
                // throws InvalidCastException.
                str.Append(rule.AddRuleProperty("text.style.stroke", ((ColorValue2)dlLineStyle.stroke).color));
                // The dash array and width come from the same GetLineStyle result as the stroke
                // color above.
                str.Append(rule.AddRuleProperty("text.style.strokeDasharray", dlLineStyle.strokeDasharray));
                str.Append(rule.AddRuleProperty("text.style.strokeWidth", dlLineStyle.strokeWidth));

                str.Append(rule.AddRuleProperty("text.textStyle.color", dlTextStyle.color));
                str.Append(rule.AddRuleProperty("text.textStyle.fontSize", dlTextStyle.fontSize));
                str.Append(rule.AddRuleProperty("text.textStyle.fontFamily", dlTextStyle.fontFamily));
                str.Append(rule.AddRuleProperty("text.textStyle.fontStyle", dlTextStyle.fontStyle));
                str.Append(rule.AddRuleProperty("text.textStyle.fontWeight", dlTextStyle.fontWeight));
                // Each textDecoration flag is written as its own property, so any combination of
                // strike, underline and overline can be set.
                str.Append(rule.AddRuleProperty("text.textStyle.textDecoration.lineThrough", dlTextStyle.textDecoration.lineThrough));
                str.Append(rule.AddRuleProperty("text.textStyle.textDecoration.underline", dlTextStyle.textDecoration.underline));
                str.Append(rule.AddRuleProperty("text.textStyle.textDecoration.overline", dlTextStyle.textDecoration.overline));

                // Add connector line styles
                var dlcLineStyle = LineStyleHelper.GetLineStyle(dataPoint.DataLabel.ConnectingLine, consolidateProperties, "Black");
                // If parsing fails, the style is left at the enum default.
                System.Enum.TryParse(dataPoint.DataLabel.ConnectingLine.DefaultBorderStyle.ToString(), out BorderDrawingStyle dlcBorderDrawingStyle);
                // The ConnectingLine border style, not the label frame style, decides whether
                // connector stroke properties are written.
                if (dlcBorderDrawingStyle != BorderDrawingStyle.None)
                {
                    str.Append(rule.AddRuleProperty("text.linePosition", dataPoint.DataLabel.LinePosition.ToString()));
                    // The connector stroke uses the same ColorValue2 cast as the label frame
                    // stroke.
                    str.Append(rule.AddRuleProperty("text.connectingLineStyle.stroke", ((ColorValue2)dlcLineStyle.stroke).color));
                    str.Append(rule.AddRuleProperty("text.connectingLineStyle.strokeDasharray", dlcLineStyle.strokeDasharray));
                    str.Append(rule.AddRuleProperty("text.connectingLineStyle.strokeWidth", dlcLineStyle.strokeWidth));
                    // Opacity is fixed at 1 and not taken from the connector style.
                    str.Append(rule.AddRuleProperty("text.connectingLineStyle.strokeOpacity", 1));
                }
                else
                {
                    // With no connector border, the connector width is zeroed under the
                    // connecting line style path used by text.
                    str.Append(rule.AddRuleProperty("text.connectingLineStyle.strokeWidth", 0));
                }
            }
            else if (plot.Definition.DataSeries.Count > 1)
            {
                // A blank template clears the label for points that have no label value in
                // multi-series plots.
                str.Append(rule.AddRuleProperty("text.template", " "));
            }
        }

        /// <summary>
        /// Nothing is appended when the plot definition does not support point tooltips or has at
        /// most one data series. Unlike labels, single-series plots get no tooltip properties in
        /// either case.
        /// </summary>
        public static void AppendToolTipRules(this StringBuilder str, RuleAction rule, IPlotDataPoint dataPoint, IPlot plot, IChart chart)
        {
            if (plot.Definition.SupportsPointTooltips)
            {
                if (plot.Definition.DataSeries.Count > 1)
                {
                    if (dataPoint.ToolTip?.Value != null)
                    {
                        // The mask comes from ToolTip.Format directly, not from a Style object. An
                        // empty format falls back to the numeric format derived from the tooltip
                        // value.
                        var formatMask = string.IsNullOrEmpty(dataPoint.ToolTip.Format) ? NumericFormatHelper.GetNumericFormat(dataPoint.ToolTip.Value) : dataPoint.ToolTip.Format;
                        var tooltipFormat = TextFormatter.GetFormattedText(dataPoint.ToolTip.Value, formatMask, chart);
                        str.Append(rule.AddRuleProperty("tooltip.template", tooltipFormat));
                    }
                    else
                    {
                        // A single space is used because AddRuleProperty drops empty strings, and
                        // an empty tooltip template would never be written.
                        str.Append(rule.AddRuleProperty("tooltip.template", " ")); //disable tooltip. 
                    }
                }
            }
        }

        /// <summary>
        /// Nothing is appended unless the plot supports point markers and the marker is visible. A
        /// hidden marker therefore gets no symbol properties at all, not even the placeholders.
        /// </summary>
        public static void AppendMarkerRules(this StringBuilder str, RuleAction rule, IPlotDataPoint dataPoint, IPlot plot, bool consolidateProperties)
        {
            if (plot.Definition.SupportsPointMarkers)
            {
                if (dataPoint.Marker.Visible)
                {
                    // The fill is written first, whichever border branch follows.
                    str.Append(rule.AddRuleProperty("style.symbolStyle.fill", dataPoint.Marker.Style.BackgroundColor));
                    // As with the connector, the enum is converted by member name, and the branch
                    // depends only on whether the result is None.
                    System.Enum.TryParse(dataPoint.Marker.Style.DefaultBorderStyle.ToString(), out BorderDrawingStyle borderDrawingStyle);
                    if (borderDrawingStyle != BorderDrawingStyle.None)
                    {
                        var lineStyle = LineStyleHelper.GetLineStyle(dataPoint.Marker.Style, consolidateProperties, null);
                        // Here the color is read with a null-conditional operator after the cast,
                        // unlike the label paths.
                        str.Append(rule.AddRuleProperty("style.symbolStyle.stroke", ((ColorValue2)lineStyle.stroke)?.color));
                        str.Append(rule.AddRuleProperty("style.symbolStyle.strokeDasharray", lineStyle.strokeDasharray));
                        str.Append(rule.AddRuleProperty("style.symbolStyle.strokeWidth", lineStyle.strokeWidth));
                    }
                    else
                    {
                        // The null values add no properties but still add their names to the hash.
                        // Only the "0" dash array is actually written.
                        str.Append(rule.AddRuleProperty("style.symbolStyle.stroke", null));
                        // This dash array is the only literal value in this branch.
                        str.Append(rule.AddRuleProperty("style.symbolStyle.strokeDasharray", "0"));
                        str.Append(rule.AddRuleProperty("style.symbolStyle.strokeWidth", null));
                    }
                }
            }
        }

        /// <summary>
        /// Line and RadarLine plots nest the stroke properties under "style.lineStyle."; every
        /// other plot type uses "style." directly. For example, a Line plot with no border writes
        /// "style.lineStyle.strokeWidth" = 0, while other types write "style.strokeWidth" = 0.
        /// </summary>
        public static void AppendBorderRules(this StringBuilder str, RuleAction rule, IPlotDataPoint dataPoint, IPlot plot, bool consolidateProperties)
        {
            var styleRootPath = "style.";
            if (plot.Type == PlotType.Line || plot.Type == PlotType.RadarLine)
            {
                styleRootPath = "style.lineStyle.";
            }

            // Border Styles.
            System.Enum.TryParse(dataPoint.Style.DefaultBorderStyle.ToString(), out BorderDrawingStyle borderDrawingStyle);
            if (borderDrawingStyle != BorderDrawingStyle.None)
            {
                // The point's own Style supplies the stroke, and null is passed where the label
                // paths pass "Black".
                var dlLineStyle = LineStyleHelper.GetLineStyle(dataPoint.Style, consolidateProperties, null);
                str.Append(rule.AddRuleProperty(styleRootPath + "stroke", ((ColorValue2)dlLineStyle.stroke)?.color));
                str.Append(rule.AddRuleProperty(styleRootPath + "strokeWidth", dlLineStyle.strokeWidth));
                str.Append(rule.AddRuleProperty(styleRootPath + "strokeDasharray", dlLineStyle.strokeDasharray));
            }
            else
            {
                // A width of 0 hides the border when its style is None.
                str.Append(rule.AddRuleProperty(styleRootPath + "strokeWidth", 0));
            }
        }

        /// <summary>
        /// The fill is written for every data point, with no check on plot type or support flags.
        /// </summary>
        public static void AppendBackgroundRules(this StringBuilder str, RuleAction rule, IPlotDataPoint dataPoint, IPlot plot)
        {
            str.Append(rule.AddRuleProperty("style.fill", dataPoint.Style.BackgroundColor));
        }
    }
}
