/*
 * Creates the view for a tick axis on a Cartesian coordinate system, choosing the view class from
 * the orientation stored in the axis definition.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AxisViewFactory : IAxisViewBuilder, IInterfaceQueryable
    {
        public IAxisView buildAxisView(ICoordinateSystemView coordinateSystemView, ILayoutContext definition)
        {
            // Vertical axes get a SwappableAxisView and horizontal ones get a StandardAxisView. A
            // non-Cartesian coordinate system view, or any other orientation, returns null.
            if (coordinateSystemView is ICartesianCoordinateSystemView)
            {
                if (definition._orientation == GrapeCity.DataVisualization.Chart.Orientation.Vertical)
                {
                    ICartesianCoordinateSystemView cartesianView = (ICartesianCoordinateSystemView)coordinateSystemView;
                    return new SwappableAxisView<ICoordinateSystemView>(cartesianView, definition);
                }
                else if (definition._orientation == GrapeCity.DataVisualization.Chart.Orientation.Horizontal)
                {
                    ICartesianCoordinateSystemView cartesianView = (ICartesianCoordinateSystemView)coordinateSystemView;
                    return new StandardAxisView<ICoordinateSystemView>(cartesianView, definition);
                }
            }
            return null;
        }
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            // This instance is returned only for the name "IAxisAdaptor".
            if (interfaceName == "IAxisAdaptor")
            {
                return this;
            }
            return null;
        }
    }
}
