/*
 * Disposable text measurer that sizes a string from a class name, a fill, a font family, a font
 * size and an optional writing mode.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ITextMeasurer2 : IDisposableResource
    {
        ISize measureString(string text, string className, string textFill, string fontFamily, string fontSize, TextWritingMode? textWritingMode);

    }
}
