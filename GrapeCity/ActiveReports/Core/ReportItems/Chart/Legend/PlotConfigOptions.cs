/*
 * Converts one plot's definition and runtime config into a PlotConfig4 holding clipping, offset,
 * axis and angle settings, bar options, one data-label entry, one tooltip entry, overlays, markers
 * and an optional data-label plugin. Most enum values are carried across by name through ParseEnum
 * on ToString. The label and tooltip templates are filled only for single-series plots. The
 * overlapping-label setting feeds both the label entry and the plugin decision.
 */
using System;
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.Enterprise.Data.Expressions;
using DvOptions = GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class PlotConfigOptions
    {
        public static PlotConfig4 GetPlotConfigOptions(IPlot plot, bool animationEnabled)
        {
            PlotConfig4 config;
            // Polar, radar and pie plots never clip; other types take the clipping mode from the
            // definition.
            var option =
                new PlotConfig4
                {
                    clippingMode = plot.Type == PlotType.PolarBar ||
                                   plot.Type == PlotType.PolarColumn ||
                                   plot.Type == PlotType.RadarArea ||
                                   plot.Type == PlotType.RadarLine ||
                                   plot.Type == PlotType.RadarScatter ||
                                   plot.Type == PlotType.RadarBubble ||
                                   plot.Type == PlotType.Pie
                        ? DvOptions.ClippingMode.None
                        : ChartUtility.ParseEnum<DvOptions.ClippingMode>(plot.Definition.Config.ClippingMode.ToString())
                };
            // Offset is always expressed as a percentage; gauge, funnel and pyramid plots force it
            // to 0.
            option.offset = new List<ValueOption>
            {
                new ValueOption2
                {
                    Type = DvOptions.ValueOptionType.Percentage,
                    value = plot.Type == PlotType.Gauge ||plot.Type == PlotType.Funnel || plot.Type == PlotType.Pyramid ? 0: plot.Definition.Config.Offset

                }
            };
            option.axisMode = ChartUtility.ParseEnum<DvOptions.AxisMode>(plot.Definition.Config.AxisMode.ToString());
            option.innerRadius = plot.Definition.Config.InnerRadius;
            option.lineAspect = ChartUtility.ParseEnum<DvOptions.LineAspect>(plot.Definition.Config.LineAspect.ToString());
            option.showNulls = ChartUtility.ParseEnum<DvOptions.ShowNulls>(plot.Definition.Config.ShowNulls.ToString());
            // The start angle is shifted by 90 degrees, so a definition value of 0 becomes -90 and
            // 90 becomes 0.
            option.startAngle = plot.Definition.Config.StartAngle - 90;
            option.swapAxes = plot.Definition.Config.SwapAxes;
            option.sweep = plot.Definition.Config.Sweep;
            option.bar = BarOptionBuilder.GetPlotBarOption(plot);
            config = option;
            config.text = new List<DataLabelModel> { new TextItemOption() };
            // A label template is set only for exactly one data series with a non-empty label:
            // encoding name N gives "{N}"; otherwise it is empty.
            config.text[0].template = plot.Definition.DataSeries.Count == 1 &&
                                      !plot.Definition.DataSeries[0].Label.Value.IsNullOrEmpty()
                ? "{" + ChartUtility.GetLabelEncodingName(plot.Definition.DataSeries[0].Label) +
                  "}"
                : string.Empty;

            // Both branches create exactly one tooltip entry; plots without point tooltips get a
            // single-space template instead of an encoding.
            if (plot.Definition.SupportsPointTooltips)
            {
                config.tooltip = new List<TooltipOption> { new TooltipOption2() };
                config.tooltip[0].template = plot.Definition.DataSeries.Count == 1 &&
                                             !plot.Definition.DataSeries[0].ToolTip.Value.IsNullOrEmpty()
                    ? "{" + ChartUtility.GetToolTipEncodingName(plot.Definition.DataSeries[0].ToolTip) +
                      "}"
                    : string.Empty;
            }
            else
            {
                config.tooltip = new List<TooltipOption> { new TooltipOption2() };
                config.tooltip[0].template = " ";
            }

            config.text[0].angle = 0;
            var overlappingLabels = plot.Config.OverlappingLabels;
            // Reposition is passed on as Auto, and the reposition behaviour is added separately
            // through the plugin below.
            config.text[0].overlappingLabels = ChartUtility.ParseEnum<DvOptions.OverlappingLabels>(
                overlappingLabels == OverlappingLabels.Reposition
                    ? OverlappingLabels.Auto.ToString()
                    : overlappingLabels.ToString());
            config.text[0].connectingLineStyle = new StrictCloneableOption();
            // The overlays come from the plot's config; a bar-line overlay, when enabled, is
            // appended after them.
            config.overlays = OverlayBuilder.GetOverlayOptions(plot.Config, animationEnabled);
            config.symbols = plot.Definition.SupportsPointMarkers;
            if (plot.Definition.Config.BarLines)
            {
                var barLineStyle = LineStyleHelper.GetLineStyle(plot.Config.BarLineStyle, animationEnabled, "Black");
                config.overlays.Add(new ChartStyleOptions { style = barLineStyle, type = "BarLine" });
            }

            // Reposition replaces the plugin list with one data-label plugin named
            // "RoundLayoutDataLabelForPie", carrying an empty connecting-line style.
            if (overlappingLabels == OverlappingLabels.Reposition)
            {
                var roundData = OptionFactory.buildOption();
                roundData.connectingLineStyle = new ConnectingLineStyle();
                var dataLabelPluginOption = new ChartPluginOptions
                {
                    arguments = roundData,
                    name = "RoundLayoutDataLabelForPie",
                    type = "DataLabelPlugin"
                };
                List<IPlugin> plugins = new List<IPlugin>();
                plugins.Add(dataLabelPluginOption);
                config.plugins = plugins;
            }

            return config;
        }
    }
}
