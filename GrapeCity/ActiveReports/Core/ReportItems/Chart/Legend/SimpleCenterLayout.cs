/*
 * Places a sunburst in a single covert pass at a point derived from the bounds, with a radius
 * scaled by a fixed ratio and no measuring or fitting.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class SimpleCenterLayout : PlotViewLayout {
        private readonly double radiusRatio;
        public SimpleCenterLayout(double radiusRatio) {
            this.radiusRatio = radiusRatio;
        }
        public void _layout(IChartRenderer renderer, IRectangle bounds, IRenderContext context, IHierarchicalPointView root, double startAngle, double sweepAngle, double innerRadiusRatio, System.Nullable<double> offset) {
            var center = GeometryFactory.buildPoint(bounds.left + bounds.width / EmbeddedArrays.GetDouble(24), bounds.top + bounds.height / EmbeddedArrays.GetDouble(24));
            // The radius is huy of width and height each divided by GetDouble(24), times
            // radiusRatio; innerRadiusRatio then scales it for the inner edge.
            var radius = MathHelper.huy(bounds.width / EmbeddedArrays.GetDouble(24), bounds.height / EmbeddedArrays.GetDouble(24)) * radiusRatio;
            var engine = new SunburstLayoutEngine();
            engine.covert(root, center.x, center.y, startAngle, sweepAngle, innerRadiusRatio * radius, radius, offset, renderer);
        }
    }
}
