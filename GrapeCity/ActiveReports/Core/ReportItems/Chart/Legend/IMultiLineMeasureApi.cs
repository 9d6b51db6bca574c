/*
 * Render API that measures multi-line text against a width on a given engine; its word wrap policy
 * has the IWordWrapper type that IMultiLineStringRenderApi.drawMultiLineString takes.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IMultiLineMeasureApi : IRenderApi
    {
        IWordWrapper wordWrapPolicy { get; }
        IMultiLineMetrics measureMultiLineString(IRenderContext2 renderEngine, string text, double width, GrapeCity.DataVisualization.Options.TextOverflow textOverflow, List<string> lineMetrics);
    }
}
