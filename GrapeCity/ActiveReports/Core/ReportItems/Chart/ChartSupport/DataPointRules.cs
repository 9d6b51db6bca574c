/*
 * Appends chart rule properties for one data point to a StringBuilder, with one extension method
 * per category: data label text and styling, tooltip template, marker symbol, border stroke and
 * background fill. Every property goes through RuleStyles.AddRuleProperty with the shared
 * RuleContext, under a dotted name starting "text.", "tooltip." or "style.". Strokes come from
 * LineStyleFactory and label fonts from TextStyleFactory. Label and tooltip values are formatted
 * by TextFormatter, using FormatStringSelector's default when no format is set. The methods share
 * no state, so the caller decides which of them run and in what order.
 */
using System.Text;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.ActiveReports.Rendering.Text;
using GrapeCity.DataVisualization.Chart;
using GcChart = GrapeCity.DataVisualization.Chart.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal static class DataPointRules
    {
        /// <summary>
        /// A single-series plot whose point has no label value gets nothing written. When the point
        /// has a label value, the per-point "text.template" is written only on plots with more than
        /// one series, while position, offset, box style, font and connecting line are written for
        /// every labeled point.
        /// </summary>
        public static void AppendLabelRules(this StringBuilder stringBuilder, RuleContext builder,
            RenderComponent.IPlotDataPoint plotDataPoint, RenderComponent.IPlot plot, RenderComponent.IChart chart,
            bool isPrint)
        {
            if (plotDataPoint.DataLabel?.Value != null)
            {
                if (plot.Definition.DataSeries.Count > 1)
                {
                    // An explicit label format wins; otherwise numbers get "0.##" and other values
                    // get "g", so a label value of 12.345 with no format is formatted with "0.##".
                    string format = string.IsNullOrEmpty(plotDataPoint.DataLabel.Style.Format) ? FormatStringSelector.GetDefaultFormat(plotDataPoint.DataLabel.Value) : plotDataPoint.DataLabel.Style.Format;
                    stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.template", TextFormatter.GetFormattedText(plotDataPoint.DataLabel.Value, format, chart)));
                }

                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.position", plotDataPoint.DataLabel.TextPosition.ToString()));
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.linePosition", plotDataPoint.DataLabel.LinePosition.ToString()));
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.offset", plotDataPoint.DataLabel.Offset));

                var textStyle = TextStyleFactory.GetTextStyle(plotDataPoint.DataLabel.Style);
                // This call keeps GetLineStyle's "Black" default, so the stroke is built from the
                // border color or from "Black" and is not left null the way the marker and border
                // calls allow; that is why the cast below has no null check.
                var lineStyle = LineStyleFactory.GetLineStyle(plotDataPoint.DataLabel.Style, isPrint);

                var backgroundColor = ChartHelpers.CreateColorOption(plotDataPoint.DataLabel.Style.BackgroundColor);
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.style.fill", backgroundColor));
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.style.stroke", ((ColorOption)lineStyle.stroke).color));
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.style.strokeDasharray", lineStyle.strokeDasharray));
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.style.strokeWidth", lineStyle.strokeWidth));
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.textStyle.color", textStyle.color));
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.textStyle.fontSize", textStyle.fontSize));
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.textStyle.fontFamily", textStyle.fontFamily));
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.textStyle.fontStyle", textStyle.fontStyle));
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.textStyle.fontWeight", textStyle.fontWeight));
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.textStyle.textDecoration.lineThrough", textStyle.textDecoration.lineThrough));
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.textStyle.textDecoration.underline", textStyle.textDecoration.underline));
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.textStyle.textDecoration.overline", textStyle.textDecoration.overline));

                // The connecting line is read from its own style with the same print flag, so in
                // print its dash pattern scales with its own width.
                var connLineStyle = LineStyleFactory.GetLineStyle(plotDataPoint.DataLabel.ConnectingLine, isPrint);
                BorderDrawingStyle cltStyle;
                // TryParse maps the border style name onto BorderDrawingStyle; if the name does
                // not parse, cltStyle keeps the enum's zero value.
                System.Enum.TryParse(plotDataPoint.DataLabel.ConnectingLine.DefaultBorderStyle.ToString(), out cltStyle);
                if (cltStyle != BorderDrawingStyle.none)
                {
                    stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.linePosition", plotDataPoint.DataLabel.LinePosition.ToString()));
                    stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.connectingLineStyle.stroke", ((ColorOption)connLineStyle.stroke).color));
                    stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.connectingLineStyle.strokeDasharray", connLineStyle.strokeDasharray));
                    stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.connectingLineStyle.strokeWidth", connLineStyle.strokeWidth));
                    // When a connecting line is drawn, its opacity is written as a fixed 1.
                    stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.connectingLineStyle.strokeOpacity", 1));
                }
                else
                {
                    // With no border on the connecting line, only a zero stroke width is written,
                    // under the same "text.connectingLineStyle." path as the styled line.
                    stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.connectingLineStyle.strokeWidth", 0));
                }
            }
            else if (plot.Definition.DataSeries.Count > 1)
            {
                // On a multi-series plot, a point without a label value gets a blank template,
                // since AddRuleProperty drops empty strings.
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "text.template", " "));
            }
        }

        /// <summary>
        /// Writes a per-point "tooltip.template" only when the plot supports point tooltips and has
        /// more than one series. A null tooltip value gets a blank template, and every other case
        /// writes nothing.
        /// </summary>
        public static void AppendToolTipRules(this StringBuilder stringBuilder, RuleContext builder,
            RenderComponent.IPlotDataPoint plotDataPoint, RenderComponent.IPlot plot, RenderComponent.IChart chart)
        {
            if (plot.Definition.SupportsPointTooltips)
            {
                if (plot.Definition.DataSeries.Count > 1)
                {
                    if (plotDataPoint.ToolTip?.Value != null)
                    {
                        string format = string.IsNullOrEmpty(plotDataPoint.ToolTip.Format)
                            ? FormatStringSelector.GetDefaultFormat(plotDataPoint.ToolTip.Value)
                            : plotDataPoint.ToolTip.Format;
                        stringBuilder.Append(RuleStyles.AddRuleProperty(builder,
                            "tooltip.template", TextFormatter.GetFormattedText(plotDataPoint.ToolTip.Value, format, chart)));
                    }
                    else
                    {
                        stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "tooltip.template", " "));
                    }
                }
            }
        }

        /// <summary>
        /// Only visible markers on plots that support them get symbol rules. The fill is written as
        /// given. With a border, the stroke color, dash pattern and width come from
        /// LineStyleFactory; without one, the stroke and width are passed as null along with a "0"
        /// dash array.
        /// </summary>
        public static void AppendMarkerRules(this StringBuilder stringBuilder, RuleContext builder,
            RenderComponent.IPlotDataPoint plotDataPoint, RenderComponent.IPlot plot, bool isPrint)
        {
            if (plot.Definition.SupportsPointMarkers)
            {
                if (plotDataPoint.Marker.Visible)
                {
                    stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "style.symbolStyle.fill", plotDataPoint.Marker.Style.BackgroundColor));
                    BorderDrawingStyle style;
                    System.Enum.TryParse(plotDataPoint.Marker.Style.DefaultBorderStyle.ToString(), out style);
                    if (style != BorderDrawingStyle.none)
                    {
                        // Passing null as the default color means a marker with no border color
                        // gets a null stroke, which the ?. below turns into a null color value.
                        var lineStyle = LineStyleFactory.GetLineStyle(plotDataPoint.Marker.Style, isPrint, null);
                        stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "style.symbolStyle.stroke", ((ColorOption)lineStyle.stroke)?.color));
                        stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "style.symbolStyle.strokeDasharray", lineStyle.strokeDasharray));
                        stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "style.symbolStyle.strokeWidth", lineStyle.strokeWidth));
                    }
                    else
                    {
                        stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "style.symbolStyle.stroke", null));
                        stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "style.symbolStyle.strokeDasharray", "0"));
                        stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "style.symbolStyle.strokeWidth", null));
                    }
                }
            }
        }

        /// <summary>
        /// The property prefix depends on plot type: a Line or RadarLine plot writes
        /// "style.lineStyle.stroke" and so on, while any other plot type writes "style.stroke".
        /// </summary>
        public static void AppendBorderRules(this StringBuilder stringBuilder, RuleContext builder,
            RenderComponent.IPlotDataPoint plotDataPoint, RenderComponent.IPlot plot, bool isPrint)
        {
            var ruleSetProperty = "style.";
            if (plot.Type == Definition.PlotType.Line || plot.Type == Definition.PlotType.RadarLine)
            {
                ruleSetProperty += "lineStyle.";
            }
                
            BorderDrawingStyle style;
            System.Enum.TryParse(plotDataPoint.Style.DefaultBorderStyle.ToString(), out style);
            // With no border, only a zero stroke width is written, so no stroke color or dash
            // pattern reaches the rule.
            if (style != BorderDrawingStyle.none)
            {
                // A null default color leaves the stroke null when the point style has no border
                // color, which is why the next line uses ?.color.
                var lineStyle = LineStyleFactory.GetLineStyle(plotDataPoint.Style, isPrint, null);
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, ruleSetProperty + "stroke", ((ColorOption)lineStyle.stroke)?.color));
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, ruleSetProperty + "strokeWidth", lineStyle.strokeWidth));
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, ruleSetProperty + "strokeDasharray", lineStyle.strokeDasharray));
            }
            else
            {
                stringBuilder.Append(RuleStyles.AddRuleProperty(builder, ruleSetProperty + "strokeWidth", 0));
            }
        }
        /// <summary>
        /// Writes the point's BackgroundColor as "style.fill" for every plot type.
        /// </summary>
        public static void AppendBackgroundRules(this StringBuilder stringBuilder, RuleContext builder,
            RenderComponent.IPlotDataPoint plotDataPoint, RenderComponent.IPlot plot)
        {
            stringBuilder.Append(RuleStyles.AddRuleProperty(builder, "style.fill", plotDataPoint.Style.BackgroundColor));
        }
    }
}
