/*
 * Render API that draws measured text lines, such as IMultiLineMetrics.lineMetricsResults, into a
 * rectangle with horizontal alignment on a given engine.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IMultiLinesRenderApi : IRenderApi
    {
        void drawMultiLines(IRenderContext2 renderEngine, List<ITextLineMetric> lineMetricsResults, IRectangle rectangle, GrapeCity.DataVisualization.Options.HAlign hAlign, IRegion clipping = null, ITransformMatrix transform = null);
    }
}
