/*
 * Chart element with read-only text and a settable visible flag.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ITextElement : IChartElement3, IChartElement2, IInterfaceQueryable
    {
        string text { get; }
        bool visible { get; set; }
    }
}
