/*
 * Cloneable measurement of one text line: its text and its size.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ITextLineMetric : ICloneable<ITextLineMetric>
    {
        string text { get; }
        ISize size { get; }
    }
}
