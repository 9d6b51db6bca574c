/*
 * Draws a chart report item into its layout area: the background frame first, then the chart
 * clipped to the area, then the border frame on top. The canvas state is pushed before clipping
 * and popped after the chart renders, so the clip doesn't affect the border drawing.
 */
using System.Drawing;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Rendering;
using GrapeCity.ActiveReports.Drawing;
using GrapeCity.ActiveReports.Extensibility.Layout;
using GrapeCity.ActiveReports.Extensibility.Rendering;
using GrapeCity.ActiveReports.Rendering;
using GrapeCity.ActiveReports.Rendering.Text;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// A <see cref="IGraphicsRenderer"/> implementation that renders
	/// Chart reported item.
	/// </summary>
	internal class ChartItemRenderer : IGraphicsRenderer
	{
		public void Render(GraphicsRenderContext context, ILayoutArea area)
		{
			// An area without a report item draws nothing, not even its frame.
			if (area.ReportItem == null)
				return;
			var chart = (RenderComponent.IChart)area.ReportItem;
			var textLayoutService = new TextLayoutService(area.ReportItem.Style.Language);
			var bounds = new RectangleF(area.Left, area.Top, area.Width, area.Height);
			var metricsProvider = context.MetricsProvider;
			GraphicalUtils.RenderFrame(context, area, context.DoBackground, false);
			var canvas = context.Canvas;
			canvas.PushState();
			canvas.IntersectClip(bounds);
			if (area.Parent != null)
			{
				// For a slice of an item split across pages, bounds become the full item shifted
				// back by the slice start, so the clip exposes only that slice; for example, Top
				// 20 and StartVertRange 100 put the chart top at -80.
				var ir = area.ContentRange as IStaticContentRange;
				if (ir != null)
					bounds = new RectangleF(area.Left - ir.StartHorzRange, area.Top - ir.StartVertRange, ir.ItemWidth, ir.ItemHeight);
			}
			var supportsInteractivity = context.TargetDevice[Features.Interactivity].Supported;
			var supportsToolTip = context.TargetDevice[Features.ToolTip].Supported;
			ChartRenderer.Render(chart, metricsProvider, canvas, area, bounds, textLayoutService, supportsInteractivity, supportsToolTip);
			canvas.PopState();
			GraphicalUtils.RenderFrame(context, area, false, context.DoBorders);
		}
	}


}
