/*
 * Symbol drawn from one image.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IImageSymbolSet : ISymbol
    {
        IImageInfo image { get; }
    }
}
