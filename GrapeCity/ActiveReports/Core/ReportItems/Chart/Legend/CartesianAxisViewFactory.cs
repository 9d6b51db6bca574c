/*
 * Chooses the axis view for a cartesian coordinate system by the layout context's orientation:
 * horizontal gives CartesianAxisLabelsView and vertical gives AxisLabelLayout.
 */
using GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianAxisViewFactory : IAxisViewBuilder, IInterfaceQueryable
    {

        public IAxisView buildAxisView(ICoordinateSystemView coordinateSystemView, ILayoutContext context)
        {
            if (coordinateSystemView is ICartesianCoordinateSystemView)
            {
                ICartesianCoordinateSystemView cartesianView = coordinateSystemView as ICartesianCoordinateSystemView;
                if (context._orientation == fvr._Horizontal)
                {
                    return new CartesianAxisLabelsView(cartesianView, context);
                }
                if (context._orientation == fvr._Vertical)
                {
                    return new AxisLabelLayout<ICoordinateSystemView>(cartesianView, context);
                }
            }
            // A non-cartesian view, or an orientation other than the two checked, yields null.
            return null;
        }

        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            // Only this exact interface name returns the factory itself; any other name, null
            // included, gives null.
            if (interfaceName == "Microsoft.ReportingServices.Chart.IChartAxisViewPluginFactory")
            {
                return this;
            }
            return null;
        }
    }
}
