/*
 * Scrollable list of legend views tied to a legend layer and a plot area, with a group width and a
 * group maximum width that may each be null, and a scroll rectangle.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendListView : IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IScrollableView, IBoundable, ILayoutable, IDisposableResource
    {
        // method
        ILegendLayerView _getLegendLayerView();
        IChartPlot _getPlotAreaView();
        List<ILegendView> _legendViews();
        double? _groupWidth();
        double? _groupMaxWidth();
        IRectangle _getScrollRect();
    }
}
