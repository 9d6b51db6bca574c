/*
 * Returns a number for a given ratio through Lerp.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILerpable
    {
        // method
        double Lerp(double ratio);
    }
}
