/*
 * Chart element that gathers layout inputs: the chart config, the header and footer title
 * elements, and the list of plot area models.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IChartLayoutOptions : IChartElement3, IChartElement2, IInterfaceQueryable
    {
        IChartConfig option { get; }
        ITitleElement header { get; }
        ITitleElement footer { get; }
        List<IPlotAreaModel> plotAreas { get; }
    }
}
