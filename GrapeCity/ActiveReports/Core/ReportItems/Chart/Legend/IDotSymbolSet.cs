/*
 * Symbol drawn from one ellipse shape, exposed as dot.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IDotSymbolSet : ISymbol
    {
        IEllipseShape2 dot { get; }
    }
}
