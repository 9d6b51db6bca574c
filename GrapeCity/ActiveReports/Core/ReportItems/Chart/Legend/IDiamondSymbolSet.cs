/*
 * Symbol drawn from one polygon shape, exposed as diamond.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IDiamondSymbolSet : ISymbol
    {
        IPolygonShape diamond { get; }
    }
}
