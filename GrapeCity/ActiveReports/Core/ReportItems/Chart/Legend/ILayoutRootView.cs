/*
 * Root view of a layout that returns its plot area view and its list of layout views;
 * IPlotAreaDefinition._createView and PlotViewFactory2 receive one as the diagram.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILayoutRootView : IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IBoundable, ILayoutable, IIdentifiableView, IDisposableResource
    {
        IChartPlot _getPlotAreaView();
        List<IPlotAreaView> _getLayoutViews();
    }
}
