/*
 * Point data held as separate lists of x and y values.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPointData
    {
        List<double> _xs { get; }
        List<double> _ys { get; }
    }
}
