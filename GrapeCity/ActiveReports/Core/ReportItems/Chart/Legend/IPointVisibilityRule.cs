/*
 * Answers for each point view whether it should be visible.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPointVisibilityRule
    {
        bool _shouldVisible(IPointView2 data);
    }
}
