/*
 * Render API that draws one line of text at an offset on a given engine, with clipping and
 * transform defaulting to null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ISingleLineStringRenderApi : IRenderApi
    {
        void drawSingleLineString(IRenderContext2 renderEngine, string text, double offsetX, double offsetY, IRegion clipping = null, ITransformMatrix transform = null);
    }
}
