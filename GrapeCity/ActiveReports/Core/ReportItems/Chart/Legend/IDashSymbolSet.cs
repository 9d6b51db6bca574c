/*
 * Symbol drawn from one polyline shape, exposed as Dash.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IDashSymbolSet : ISymbol
    {
        IPolylineShape2 Dash { get; }
    }
}
