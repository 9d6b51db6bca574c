/*
 * Label view attached to one data point, which returns that point view and lays itself out against
 * a renderer, a viewport and a render context.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IDataPointLabelView : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ILabelView, IRotatableLabelView, ITextLabelView
    {
        IPointView2 _getPointView();

        //method
        void _layout(IChartRenderer renderer, IRectangle viewport, IRenderContext state);
    }
}
