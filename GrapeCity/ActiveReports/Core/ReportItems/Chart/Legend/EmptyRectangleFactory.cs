/*
 * Copies read-only rectangles, points and sizes field by field into new geometry values, and
 * builds a zero rectangle at the origin. Each method passes straight through to GeometryFactory,
 * so changing how geometry values are constructed there changes every result here.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.DataVisualization.Chart;

    internal class EmptyRectangleFactory
    {
        static public IRectangle _buildRectangleFromReadOnlyRectangle(IReadOnlyRectangle readOnlyRectangle)
        {
            return GeometryFactory.buildRectangle(readOnlyRectangle.left, readOnlyRectangle.top, readOnlyRectangle.width, readOnlyRectangle.height);
        }

        static public IPoint2 _buildPointFromReadOnlyPoint(IReadOnlyPoint readOnlyPoint)
        {
            return GeometryFactory.buildPoint(readOnlyPoint.x, readOnlyPoint.y);
        }

        static public ISize _buildSizeFromReadOnlySize(IReadOnlySize readOnlySize)
        {
            return GeometryFactory.buildSize(readOnlySize.width, readOnlySize.height);
        }

        /// <summary>
        /// All four values are zero, giving a rectangle with no area at the origin.
        /// </summary>
        static public IRectangle _buildEmptyRectangle()
        {
            return GeometryFactory.buildRectangle(0, 0, 0, 0);
        }
    }
}
