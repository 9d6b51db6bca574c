/*
 * View of one plot area: it returns its definition and its plot area view, loads a single data
 * source, lays out against a renderer and viewport, and lays out its data through a separate call.
 * Plot views are reached either as one list or through a typed callback walk, and the plots pane
 * views come as a list.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPlotAreaView : IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IIdentifiableView, ISelectableView, IDisposableResource
    {
        //method
        IPlotAreaDefinition _getDefinition();
        IChartPlot _getPlotAreaView();
        void _traversePlotView<TContext>(Handler2<IPlotView, TContext> callback, TContext context) where TContext : IHitItem;
        List<IPlotsPaneModel> _plotsPaneViews();
        /// <summary>
        /// Takes one IDataSource2, whereas IChartView._loadDataSources takes the whole collection.
        /// </summary>
        void _loadDataSource(IDataSource2 dataSource);
        List<IPlotView> _findAllPlotViews();
        void _layout(IChartRenderer renderer, IRectangle viewport, IRenderContext state);
        void _layoutData();
    }
}
