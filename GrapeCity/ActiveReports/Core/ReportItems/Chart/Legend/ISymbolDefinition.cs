/*
 * Names a symbol type and creates symbols inside a viewport with a style, an optional size and an
 * optional layout, both of which default to null.
 */
using System;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ISymbolDefinition
    {
        // property
        string Type { get; }
        ISymbol createSymbol(IRectangle viewport, IStyle2 style, double? size = default, SymbolLayout? symbolLayout = default);
    }

}
