/*
 * Symbol drawn from one polygon shape, exposed as triangle.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ITriangleSymbolSet : ISymbol
    {
        IPolygonShape triangle { get; }
    }
}
