/*
 * Render API that draws multi-line text into a rectangle on a given engine, taking the word wrap
 * policy, text overflow and horizontal alignment; clipping, transform and line metrics are
 * optional and default to null.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IMultiLineStringRenderApi : IRenderApi
    {
        void drawMultiLineString(IRenderContext2 renderEngine, IWordWrapper wordWrapPolicy, string text, IRectangle rectangle, GrapeCity.DataVisualization.Options.TextOverflow textOverflow, GrapeCity.DataVisualization.Options.HAlign hAlign, IRegion clipping = null, ITransformMatrix transform = null, List<string> lineMetrics = null);
    }
}
