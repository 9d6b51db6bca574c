/*
 * Legend model that returns an optional size for a point view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ISizeEncodingModel : ILegend, IInterfaceQueryable
    {
        double? _getSizeByPoint(IPointView2 point);
    }
}
