/*
 * Symbol drawn from two polylines, exposed as xLine1 and xLine2.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IXSymbolSet : ISymbol
    {
        IPolylineShape2 xLine1 { get; }
        IPolylineShape2 xLine2 { get; }
    }
}
