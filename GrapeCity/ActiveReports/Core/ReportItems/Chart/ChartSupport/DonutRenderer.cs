/*
 * A render-API plugin that takes over donut drawing. buildRenderApi returns this object only for
 * the "drawDonut" key. drawDonut passes the segment geometry to ChartContext.drawDonutSegment,
 * ignoring vm and option. The canvas must actually be a ChartContext, because it is cast directly.
 */
using GrapeCity.ActiveReports.Rendering.Tools;
using GrapeCity.DataVisualization.API;
using GrapeCity.DataVisualization.Extensibility;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.ViewModel;
using GrapeCity.DataVisualization.Vision.API;
using GrapeCity.DataVisualization.Vision.API.ViewModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class DonutRenderer : ModuleRenderApiAdapter, RenderApi, IDonutRenderApi, ChartRenderState, IPlugin
    {
        public string api { get { return "drawDonut"; } }
        public string name { get { return "CustomDonutRenderer"; } }
        public string type { get { return "RenderApi"; } }

        public double priority { get { return 10; } }

        /// <summary>
        /// The context argument is not used; only the key decides.
        /// </summary>
        public RenderApi buildRenderApi(string key, AxisPlugin context)
        {
            if (key == api)
                return this;
            return null;
        }
        public void drawDonut(CanvasApi canvas, double x, double y, double innerRadius, double outerRadius, double startAngle, double endAngle, VisualModel vm = null, ExportNode option = null)
        {
            ((ChartContext)canvas).drawDonutSegment(x, y, innerRadius, outerRadius, startAngle, endAngle);
        }

        public ChartRenderState queryInterface(string type)
        {
            // Any other interface name returns null.
            switch (type)
            {
                case "IRenderApiBuilder":
                case "IPlugin":
                    return this;
                default:
                    return null;
            }
        }
    }
}
