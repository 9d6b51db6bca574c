/*
 * Read-only geometry of an arc-shaped IShape: a center point, a radius, a list of angles, a width
 * and a stroke width.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IArcShape2 : IShape, IInterfaceQueryable, IEqualityChecker<IShape>, ICloneable<IShape>
    {
        IPoint2 center { get; }
        double radius { get; }
        List<double> angles { get; }
        double width { get; }
        double strokeWidth { get; }
    }
}
