/*
 * Symbol drawn from two polylines, exposed as plusLine1 and plusLine2.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPlusSymbolSet : ISymbol
    {
        IPolylineShape2 plusLine1 { get; }
        IPolylineShape2 plusLine2 { get; }
    }
}
