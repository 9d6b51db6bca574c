/*
 * Geometry queries on a path: segment length, a numeric hit test result for a point, the point at
 * a ratio along the shape and the length of its points.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPathGeometry
    {
        // method
        double _getSegmentLength();
        double _hittest(IPoint2 point);
        IPoint2 _getShapePoint(double ratio);
        double _getPointsLength();
    }
}
