/*
 * Symbol drawn from one IPath.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPathSymbolSet : ISymbol
    {
        IPath path { get; }
    }
}
