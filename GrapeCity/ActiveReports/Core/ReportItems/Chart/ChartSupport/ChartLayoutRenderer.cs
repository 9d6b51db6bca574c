/*
 * Draws a chart report item onto a GDI or GDI+ canvas. It paints the frame background first, then
 * clips the canvas to the item rectangle. It then passes the chart to ChartRenderer.Render along
 * with flags read from the target device's features. Finally it restores the canvas state and
 * paints the borders last, so chart content cannot cover them.
 */
using GrapeCity.ActiveReports.Extensibility.Layout;
using GrapeCity.ActiveReports.Extensibility.Rendering;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.Rendering;
using GrapeCity.ActiveReports.Rendering.GraphicalRenderers;
using GrapeCity.ActiveReports.Rendering.Text;
using GrapeCity.ActiveReports.Rendering.Tools;
using System.Drawing;
using GrapeCity.ActiveReports.Drawing;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Rendering;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    /// <summary>
    /// Chart renderer using in the GDI and GDI+ rendering.
    /// </summary>
    internal class ChartLayoutRenderer : IGraphicsRenderer, IRenderer
    {
        /// <summary>
        /// Renders chart component
        /// </summary>
        /// <param name="graphics">Graphics context.</param>
        /// <param name="area">Area of the chart.</param>
        public void Render(GraphicsRenderContext graphics, ILayoutArea area)
        {
            // An area with no report item draws nothing at all, not even its background or border.
            if (area.ReportItem == null)
                return;

            var c = (IChart)area.ReportItem;
            var ts = new TextLayoutService(area.ReportItem.Style.Language);
            var bounds = new RectangleF(area.Left, area.Top, area.Width, area.Height);
            var tm = graphics.MetricsProvider;

            GraphicalUtils.RenderFrame(graphics, area, graphics.DoBackground, false);
            var cc = graphics.Canvas;
            // This PushState must be matched by the PopState below, which removes the clip that
            // keeps chart drawing inside the area rectangle.
            cc.PushState();
            cc.IntersectClip(bounds);

            // The clip keeps the original rectangle, but for a slice of static content inside a
            // parent the layout bounds shift back by the range start and take the full item size,
            // so only the visible part shows; e.g. Top 0, StartVertRange 100 and ItemHeight 300
            // give bounds top -100 and height 300.
            if (area.Parent != null && area.ContentRange is IStaticContentRange sc) // StaticContent if it is rendered in a list 
                bounds = new RectangleF(area.Left - sc.StartHorzRange, area.Top - sc.StartVertRange, 
                    sc.ItemWidth, sc.ItemHeight);

            // Link support turns on interactive areas, and tooltip support is passed through as
            // useSpecialLegendTitle.
            var isInteractive = graphics.TargetDevice[Features.LinkSupport].Supported;
            var useSpecialLegendTitle = graphics.TargetDevice[Features.Tooltips].Supported;
            ChartRenderer.Render(c, tm, cc, area, bounds, ts, isInteractive, useSpecialLegendTitle);

            cc.PopState();

            GraphicalUtils.RenderFrame(graphics, area, false, graphics.DoBorders);
        }
    }
}
