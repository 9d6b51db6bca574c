/*
 * Overrides the pie label hook so labels are drawn by the series' own _render. Empty or invisible
 * points are skipped, and drawing runs only from the point at index 0 of its rendering collection,
 * not from each point.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// pie图 Series 渲染器
    /// </summary>
    internal class PieLabelRenderer : SeriesRendererBase
    {
        protected override void DrawPieLabelIfVisible(IChartRenderer context, IRenderContext seriesClipRegion, ILabelView series)
        {
            DonutPointView2 pointView = (series as IDataPointLabelView)._getPointView() as DonutPointView2;
            if (pointView._isEmptyModel() || !pointView._isVisible())
            {
                return;
            }
            //只有索引为 0 的点才渲染
            if (((pointView.queryInterface("IPointRenderingInfo") as IDrawableCollection)._indexOf(pointView) == 0.0))
            {
                series._render(context, seriesClipRegion);
            }
        }
    }
}
