/*
 * Symbol whose geometry is one rotated rectangle, exposed as Box.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IBoxSymbolSet : ISymbol
    {
        IRotatedRectShape Box { get; }
    }
}
