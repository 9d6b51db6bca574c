/*
 * Turns a chart definition into an option model, registers layout plugins chosen from that model
 * and the plots, and runs a layout engine that lays out the chart and draws it on the canvas. When
 * requested, it then emits interactive areas. The public overload always asks for interactivity
 * and the special legend title, and wraps the result with the chart's actions. The internal
 * overload returns the laid-out model itself. The canvas smoothing mode is anti-aliased only while
 * drawing and is restored in the finally block, even if an exception is thrown.
 */
using System;
using System.Drawing;
using System.Linq;
using System.ComponentModel;
using GrapeCity.ActiveReports.Drawing;
using GrapeCity.ActiveReports.Extensibility.Layout;
using GrapeCity.ActiveReports.Rendering.GraphicalRenderers;
using GrapeCity.ActiveReports.Rendering.Text;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Rendering
{
    /// <summary>
    /// Provides renderer for charts.
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    public static class ChartRenderer
    {
        /// <summary>
        /// Debug action(ActiveReports functionality).
        /// Allows to debug chart rendering.
        /// If debug tool handles both delegates and json export,
        /// it should activate debugging
        /// by assigning action to this delegate.
        /// Delegate signatures: action(dv_json_data, chartName)
        /// </summary>
        public static Action<string, string> DebugDvChart;

        /// <summary>
        /// Renders chart at specified graphical context region.
        /// </summary>
        /// <param name="chart">Chart to render</param>
        /// <param name="metricsProvider">Text metrics provider</param>
        /// <param name="canvas">Canvas</param>
        /// <param name="bounds">Area to draw on</param>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static ChartModel Render(
            IChart chart,
            ITextMetricsProvider metricsProvider,
            IDrawingCanvas canvas,
            ILayoutArea area,
            RectangleF bounds,
            ITextLayoutService textLayoutService)
        {
            // Both flags are true here, but interactive areas still appear only when the canvas
            // implements IInteractiveAreaRenderer.
            return new ChartModel(Render(chart, metricsProvider, canvas, area, bounds, textLayoutService, true, true), chart.Actions);
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        internal static ChartLayout Render(
            IChart chart,
            ITextMetricsProvider metricsProvider,
            IDrawingCanvas canvas,
            ILayoutArea area,
            RectangleF bounds,
            ITextLayoutService textLayoutService,
            bool isInteractive,
            bool useSpecialLegendTitle
        )
        {
            // This check runs before any work, so a missing service fails before the canvas
            // smoothing mode is changed.
            if (textLayoutService == null)
                throw new ArgumentNullException(nameof(textLayoutService), "Unable to get ITextLayoutService");
            var m = DvOptionFactory.CreateDvOption(chart, false);
            // The debug hook fires only when an area is given and DebugDvChart is assigned; it
            // receives the model as JSON and the chart name.
            if (area != null && DebugDvChart != null)
                DebugDvChart(ChartJsonSerializer.ToJson(m), chart.Name);
            var sm = canvas.SmoothingMode;
            try
            {
                canvas.SmoothingMode = SmoothingModeEx.AntiAlias;
                var stext = new DonutRenderer();
                var sone = new ChartTextOptions();
                // The style is null when the area or its report item is null.
                var sarc = new ChartTextMeasurer(textLayoutService, area?.ReportItem?.Style);
                var pimg = new CalculationEngineBuilder();
                var p = new ElementRegistry();
                var pcar = new OverlapLabelOptions();
                var pop = new OverlappingLabelsOptions();
                var sxl = new ExcelLayoutOptions();
                // These four are always registered; the ones below depend on axis plugins or plot
                // settings.
                p.register(sone);
                p.register(sarc);
                p.register(stext);
                p.register(pimg);

                // Only the first plot area's axes are inspected, and First throws if there are no
                // plot areas.
                if ((m.config.plotAreas.First().axes).Any(u => u.plugins.Any(z => z.name == PluginNames.ExcelLayoutPLuginName)))
                    p.register(sxl);
                if ((m.config.plotAreas.First().axes).Any(u => u.plugins.Any(z => z.name == PluginNames.MultiRowTickLabelLayoutPluginName)))
                    p.register(pcar, false);
                // Registered when any plot has the Reposition flag set in OverlappingLabels.
                if (chart.Plots.Any(af => af.Config.OverlappingLabels.HasFlag(OverlappingLabels.Reposition)))
                    p.register(pop);

                // The size is the bounds divided by 15, e.g. 1500 by 900 gives 100 by 60, while
                // the context keeps the unscaled bounds.
                var lay = new ChartLayoutEngine(m, new ChartSize(bounds.Width / 15f, bounds.Height / 15f), new ChartContext(canvas, metricsProvider, bounds), p);
                // Before layout, legend items in the first plot area titled exactly
                // "StubLegendValueHidden" are hidden; legends that are not a ChartLegendList are
                // skipped by the as-cast.
                lay.Model.plotAreas[0].legends.ForEach(u => (u as ChartLegendList)?.items.ForEach(w =>
                {
                    if (w.title == "StubLegendValueHidden")
                        w.visible = false;
                }));
                // Layout must run before Render, and interactive areas are built from the laid-out
                // model.
                lay.Layout();
                lay.Render();

                if (isInteractive && chart != null && canvas is IInteractiveAreaRenderer renderer)
                {
                    foreach (var element in ChartInteractivity.Fill(chart, lay.Model, bounds, true, useSpecialLegendTitle))
                    {
                        // Each area is tagged with the page number, or with 0 when the area or its
                        // page is missing.
                        element.PageNumber = area?.Page?.PageNumber ?? 0;
                        renderer.RenderInteractiveArea(element);
                    }
                }
                return lay.Model;
            }
            finally
            {
                canvas.SmoothingMode = sm;
            }
        }
    }
}
