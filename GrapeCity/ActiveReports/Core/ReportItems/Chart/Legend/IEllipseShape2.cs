/*
 * Read-only geometry of an ellipse shape: a center, separate x and y radii as well as a single
 * radius, a width, a stroke width and an arc given by start and sweep angles.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IEllipseShape2 : IShape, IInterfaceQueryable, IEqualityChecker<IShape>, ICloneable<IShape>
    {
        // property
        IPoint2 center { get; }
        double xRadius { get; }
        double yRadius { get; }
        double radius { get; }
        double width { get; }
        double strokeWidth { get; }
        double startAngle { get; }
        double sweepAngle { get; }
    }
}
