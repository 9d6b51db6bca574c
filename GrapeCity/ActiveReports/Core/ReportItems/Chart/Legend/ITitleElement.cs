/*
 * Chart element carrying a title string.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ITitleElement : IChartElement3, IChartElement2, IInterfaceQueryable
    {
        string title { get; }
    }
}
