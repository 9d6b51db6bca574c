/*
 * Path data split into segments, each with its own x and y lists, plus a segment count and an
 * emptiness check; the count comes back as a double.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ISegmentedPathData
    {
        // method
        List<List<double>> _getSegmentXs();
        List<List<double>> _getSegmentYs();
        double _getSegmentCount();
        bool _isEmpty();
    }
}
