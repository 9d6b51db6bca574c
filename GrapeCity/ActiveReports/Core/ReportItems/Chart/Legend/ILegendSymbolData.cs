/*
 * Legend item color data with a settable shape name and an optional size.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendSymbolData : ILegendItemColor
    {
        // property
        string _shape { get; set; }
        double? Size { get; set; }
    }
}
