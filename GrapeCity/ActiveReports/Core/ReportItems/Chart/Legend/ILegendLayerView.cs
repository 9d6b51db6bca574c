/*
 * Layer of legend views over a plot area; its _layout takes a renderer, a viewport and a render
 * context and returns a rectangle.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendLayerView : IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IDisposableResource
    {
        // method
        IChartPlot _getPlotAreaView();
        List<ILegendView> _getLegendViews();
        IRectangle _layout(IChartRenderer renderer, IRectangle viewport, IRenderContext state);
    }
}
