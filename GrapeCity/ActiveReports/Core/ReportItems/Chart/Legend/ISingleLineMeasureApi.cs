/*
 * Render API that measures one line of text on a given engine.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ISingleLineMeasureApi : IRenderApi
    {
        ISize measureSingleLineString(IRenderContext2 renderEngine, string text);
    }
}
