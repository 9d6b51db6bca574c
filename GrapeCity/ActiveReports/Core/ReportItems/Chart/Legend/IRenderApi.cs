/*
 * Base of the pluggable render APIs, each identified by an ApiName string.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{

    internal interface IRenderApi
    {
        string ApiName { get; }
    }
}
