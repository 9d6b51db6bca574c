/*
 * Cartesian coordinate system view that lays out with MirroredAxisLayoutPolicy and builds its axis
 * views through CartesianAxisViewFactory.
 */
using GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianCoordinateSystemView2 : CartesianPolygonalView
    {
        public CartesianCoordinateSystemView2(IPlotAreaView plotAreaView, ICoordinateSystemDefinition definition) : base(plotAreaView, definition)
        {
        }

        protected override ICoordinateSystemLayoutPolicy __n7097acaff887f30a1ada2cdc()
        {
            // The policy gets a qt built with no JSON option and no strict-mode value.
            return new MirroredAxisLayoutPolicy(new qt(default(System.Text.Json.JsonElement?), default(bool?)));
        }

        protected override IAxisView BuildAxisView(ICoordinateSystemView coordinateSystemView, ILayoutContext context)
        {
            return new CartesianAxisViewFactory().buildAxisView(coordinateSystemView, context);
        }

        public override string _getLayoutType()
        {
            // CartesianPlugin compares against this same literal, which
            // SwingXyLayoutInfo._layoutType also holds, so these must change together.
            return "SwingXy";
        }
    }
}
