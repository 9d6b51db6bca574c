/*
 * Render API for donut segments; its call matches IChartRenderer.drawDonut with the target
 * IRenderContext2 engine added as the first argument.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IDonutRenderApi : IRenderApi
    {
        void drawDonut(IRenderContext2 renderEngine, double cx, double cy, double innerRadius, double outerRadius, double startAngle, double sweepAngle, IRegion clipping = null, ITransformMatrix transform = null);
    }
}
