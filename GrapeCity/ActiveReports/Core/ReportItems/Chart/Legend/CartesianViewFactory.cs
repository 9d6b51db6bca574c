/*
 * Builds a CartesianCoordinateSystemView2 for every plot area and definition, which ties the
 * mirrored layout policy and axis factory to the coordinate system.
 */
using GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianViewFactory : ICoordinateSystemViewBuilder
    {
        public ICoordinateSystemView _buildCoordinateSystemView(IPlotAreaView plotAreaView, ICoordinateSystemDefinition definition)
        {
            return new CartesianCoordinateSystemView2(plotAreaView, definition);
        }
    }
}
