/*
 * Layout information for one plot: its PlotConfig3 option and its axis options.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPlotLayoutInfo
    {
        //property
        PlotConfig3 _plotOption { get; }
        List<IAxis2> _axisOptions { get; }
    }
}
