/*
 * Creates point, size and rectangle values from raw numbers and returns them through their
 * interfaces, so callers depend only on IPoint2, ISize and IRectangle rather than on the concrete
 * value types.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.DataVisualization.Chart;

    internal class GeometryFactory
    {
        static public IPoint2 buildPoint(double x, double y)
        {
            return new PointValue(x, y);
        }

        static public ISize buildSize(double width, double height)
        {
            return new SizeValue(width, height);
        }

        static public IRectangle buildRectangle(double left, double top, double width, double height)
        {
            return new RectangleValue(left, top, width, height);
        }
    }
}
