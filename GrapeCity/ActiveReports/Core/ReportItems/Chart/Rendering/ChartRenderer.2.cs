using System;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Drawing;
using GrapeCity.ActiveReports.Extensibility.Layout;
using GrapeCity.ActiveReports.Rendering.GraphicalRenderers;
using GrapeCity.ActiveReports.Rendering.Text;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Rendering
{
	/// <summary>
	/// A summary description for ChartRenderer.
	/// </summary>
	[EditorBrowsable(EditorBrowsableState.Never)]
	public static class ChartRenderer
	{
		/// <summary>
		/// Debugging support. It is called on rendering chart if it is not null.
		/// Don't handle this callback in the production version.
		/// </summary>
		public static Action<string,string> DebugDvChart;

		/// <summary>
		/// Renders the chart.
		/// </summary>
		/// <param name="chart">The chart.</param>
		/// <param name="metricsProvider">The metrics provider.</param>
		/// <param name="canvas">The canvas to render into.</param>
		/// <param name="area">The layout area.</param>
		/// <param name="bounds">The chart bounds.</param>
		/// <param name="textLayoutService">The text layout service. Make sure you
		/// provide not null service.</param>
		/// <returns>ChartModel which will be converted into text by corresponding renderer</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static ChartModel Render(RenderComponent.IChart chart, ITextMetricsProvider metricsProvider, IDrawingCanvas canvas, ILayoutArea area, RectangleF bounds, ITextLayoutService textLayoutService)
		{
			return Render(chart, metricsProvider, canvas, area, bounds, textLayoutService, true, true);
		}

		/// <summary>
		/// Returns the chart model.
		/// </summary>
		/// <param name="chart">The chart.</param>
		/// <param name="metricsProvider">The metrics provider.</param>
		/// <param name="canvas">The canvas.</param>
		/// <param name="area">The area.</param>
		/// <param name="bounds">The bounds.</param>
		/// <param name="textLayoutService">The text layout service.</param>
		/// <param name="supportsInteractivity">layout supports interactivity.</param>
		/// <param name="supportsToolTip">layout supports tool tip.</param>
		/// <returns>
		/// ChartModel which will be converted into text by corresponding renderer
		/// </returns>
		/// <exception cref="ArgumentNullException">textLayoutService; Unable to get ITextLayoutService</exception>
		[EditorBrowsable(EditorBrowsableState.Never)]
		internal static ChartModel Render(RenderComponent.IChart chart, ITextMetricsProvider metricsProvider, IDrawingCanvas canvas, ILayoutArea area, RectangleF bounds, ITextLayoutService textLayoutService, bool supportsInteractivity, bool supportsToolTip)
		{
			// The text layout service is checked first because the string format provider and text
			// layout depend on it.
			if (textLayoutService == null)
			{
				throw new ArgumentNullException("textLayoutService", "Unable to get ITextLayoutService");
			}

			var dvOpt = DvOptionBuilder.CreateDvOption(chart, false);
			// The debug callback gets the option JSON and the item name, and fires only when a
			// layout area is present.
			if (area != null && DebugDvChart != null)
			{
				DebugDvChart(dvOpt.ToJson(), ((IReportItem)chart).Name);
			}

			// The previous smoothing mode is saved so the finally block can restore it even when
			// layout or drawing throws, leaving the canvas as the caller set it.
			var prevSmoothingMode = canvas.SmoothingMode;

			try
			{
				canvas.SmoothingMode = SmoothingModeEx.AntiAlias;
				// Dividing by 15 turns the bounds into layout units, so a 1500 by 900 bounds gives
				// a chart size of 100 by 60.
				var chartBounds = new SizeValue(bounds.Width / 15f, bounds.Height / 15f);

				var liveCrew = new DonutRenderer();
				var otherShape = new DataPointsPlugin();
				var exShape = new StringFormatProvider(textLayoutService, area?.ReportItem?.Style);
				var exFont = new CalculationEngineBuilder();

				var drawers = new PluginRegistry()
				  .register(otherShape)
				  .register(exShape)
				  .register(liveCrew)
				  .register(exFont);

				// The Excel axis label layout is registered only when an axis of the first plot
				// area asks for it by plugin name; a config with no plot areas would throw here.
				if (dvOpt.config.plotAreas.First().axes.Any(v => v.plugins.Any(z => z.name == AxisOptionsBuilder.ExcelLayoutPLuginName)))
					drawers.register(new ExcelAxisLabelLayoutPolicy());
				if (dvOpt.config.plotAreas.First().axes.Any(v => v.plugins.Any(z => z.name == AxisOptionsBuilder.MultiRowTickLabelLayoutPluginName)))
					drawers.register(new TickLabelPlugin(), false);

				if (chart.Plots.Any(x => x.Config.OverlappingLabels.HasFlag(OverlappingLabels.Reposition)))
					drawers.register(new BarLabelPlugin());


				var chartRenderer = new ChartView(dvOpt, chartBounds, new ChartPainter(canvas, metricsProvider, bounds), drawers, null);

				// Placeholder legend items are hidden before Layout runs so they take no space in
				// the legend.
				chartRenderer.Model.plotAreas[0].legends.ForEach(legend =>
				{
					(legend as ItemizedLegend)?.items.ForEach(item =>
					{
						if (item.title == "StubLegendValueHidden")
							item.visible = false;
					});
				});

				chartRenderer.Layout();

				chartRenderer.Render();

				// Interactive areas are emitted only when the caller allows interactivity and the
				// canvas can render them; otherwise the chart is drawn without clickable regions.
				if (supportsInteractivity && chart != null)
				{
					if (canvas is IInteractiveAreaRenderer interactiveArea)
						foreach (var ia in ChartInteractivity.Fill(chart, chartRenderer.Model, bounds, supportsInteractivity, supportsToolTip))
						{
							// A missing area or page gives page number 0.
							ia.PageNumber = area?.Page?.PageNumber ?? 0;
							interactiveArea.RenderInteractiveArea(ia);
						}
				}

				return new ChartModel(chartRenderer.Model, chart.Actions);
			}
			finally
			{
				canvas.SmoothingMode = prevSmoothingMode;
			}
		}
	}
}
