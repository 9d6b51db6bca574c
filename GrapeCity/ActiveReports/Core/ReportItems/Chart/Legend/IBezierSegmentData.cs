/*
 * Point data for Bezier segments: on top of the _xs and _ys from IPointData, it carries lists of
 * origin x and y values and four separate lists of control points.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IBezierSegmentData : IPointData
    {
        List<double> _originXs { get; }
        List<double> _originYs { get; }
        List<IPoint2> _controlPoints1 { get; }
        List<IPoint2> _controlPoints2 { get; }
        List<IPoint2> _controlPoints3 { get; }
        List<IPoint2> _controlPoints4 { get; }
    }
}
