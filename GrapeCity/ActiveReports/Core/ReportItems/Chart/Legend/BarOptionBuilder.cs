/*
 * Converts bar shape settings into funnel and plot bar options for the chart engine. Any NaN
 * field, or missing settings, becomes null so the engine applies its own default, while gauge
 * plots take a fixed shape instead of their settings.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class BarOptionBuilder
	{
		/// <summary>
		/// A null config still returns an options object, with all five fields null; for example
		/// Width 0.8 with the rest NaN gives width 0.8 and null elsewhere.
		/// </summary>
		public static FunnelOptions GetBarOption(IBarSettings config)
		{
			return new FunnelOptions
			{
				bottomWidth = double.IsNaN(config?.BottomWidth ?? double.NaN) ? (double?)null : config.BottomWidth,
				neckHeight = double.IsNaN(config?.NeckHeight ?? double.NaN) ? (double?)null : config.NeckHeight,
				topWidth = double.IsNaN(config?.TopWidth ?? double.NaN) ? (double?)null : config.TopWidth,
				width = double.IsNaN(config?.Width ?? double.NaN) ? (double?)null : config.Width,
				overlap = double.IsNaN(config?.Overlap ?? double.NaN) ? (double?)null : config.Overlap
			};
		}
		/// <summary>
		/// The plot, its Config and its Definition are used without null checks; only Config.Bar
		/// may be null.
		/// </summary>
		public static PlotBarOptions GetPlotBarOption(RenderComponent.IPlot plot)
		{
			var item = plot.Config.Bar;
			// Gauges ignore the plot's bar settings and always use these fixed shape values.
			if (plot.Definition.Type == PlotType.Gauge)
			{
				// Width 0.55 with NeckHeight 1 and Overlap 1 keeps the gauge bar at a constant
				// 0.55 width, since top and bottom widths match.
				var gaugeConfig = new BarSettings { BottomWidth = 0.55, NeckHeight = 1, Overlap = 1, TopWidth = 0.55, Width = 0.55 };
				return new PlotBarOptions { bottomWidth = gaugeConfig.BottomWidth, neckHeight = gaugeConfig.NeckHeight, topWidth = gaugeConfig.TopWidth, width = gaugeConfig.Width, overlap = gaugeConfig.Overlap };
			}
			else
			{
				// Same NaN-to-null mapping as GetBarOption, applied to the plot's own bar
				// settings.
				return new PlotBarOptions
				{
					bottomWidth = double.IsNaN(item?.BottomWidth ?? double.NaN) ? (double?)null : item.BottomWidth,
					neckHeight = double.IsNaN(item?.NeckHeight ?? double.NaN) ? (double?)null : item.NeckHeight,
					topWidth = double.IsNaN(item?.TopWidth ?? double.NaN) ? (double?)null : item.TopWidth,
					width = double.IsNaN(item?.Width ?? double.NaN) ? (double?)null : item.Width,
					overlap = double.IsNaN(item?.Overlap ?? double.NaN) ? (double?)null : item.Overlap
				};
			}
		}
	}
}
