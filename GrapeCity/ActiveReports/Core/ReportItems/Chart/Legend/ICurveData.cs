/*
 * Curve point data with origin x and y lists and control points held as a list of number lists.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ICurveData : IPointData
    {
        List<double> _originXs { get; }
        List<double> _originYs { get; }
        List<List<double>> _controlPoints { get; }
    }
}
