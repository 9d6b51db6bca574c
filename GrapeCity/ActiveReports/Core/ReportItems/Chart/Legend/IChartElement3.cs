/*
 * Chart element that reports its ElementType kind and its parent element, so callers can walk
 * upward through parent.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IChartElement3 : IChartElement2, IInterfaceQueryable
    {
        //property
        ElementType ElementKind { get; }
        IChartElement3 parent { get; }
    }
}
