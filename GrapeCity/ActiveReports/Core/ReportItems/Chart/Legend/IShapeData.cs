/*
 * Point data for a typed shape that adds origin x and y lists and a type string.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IShapeData : IPointData
    {
        List<double> _originXs { get; }
        List<double> _originYs { get; }
        string _type { get; }
    }
}
