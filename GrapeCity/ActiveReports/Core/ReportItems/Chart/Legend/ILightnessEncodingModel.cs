/*
 * Legend model that returns an optional lightness for a point view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILightnessEncodingModel : ILegend, IInterfaceQueryable
    {
        double? _getLightnessByPoint(IPointView2 point);
    }
}
