/*
 * Read-only geometry of a donut shape: a center, an outer radius, an inner radius, and an arc
 * given by a start angle and a sweep angle.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IDonutShape : IShape, IInterfaceQueryable, IEqualityChecker<IShape>, ICloneable<IShape>
    {
        // property
        IPoint2 center { get; }
        double radius { get; }
        double innerRadius { get; }
        double startAngle { get; }
        double sweepAngle { get; }
    }
}
