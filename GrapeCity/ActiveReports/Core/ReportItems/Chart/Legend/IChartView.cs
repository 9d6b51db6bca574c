/*
 * Top-level chart view: it returns its IChartDefinition, loads a whole data source collection,
 * lays out its data, and walks plot areas or plot views with a typed callback and a context. It
 * also finds point views by a selector string, selects a list of points in a named mode, and gives
 * the tracker layer along with the header and footer views.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IChartView : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IBoundable, ILayoutable, IDisposableResource, IAnnotationTarget, IAnnotationHost
    {
        IChartDefinition _getDefinition();
        void _traversePlotAreaView<TContext>(Handler2<IChartPlot, TContext> callback, TContext context) where TContext : IHitItem;
        void _traversePlotView<TContext>(Handler2<IPlotView, TContext> callback, TContext context) where TContext : IHitItem;
        void _loadDataSources(IDataSourceCollection dataSources);
        List<IPointView2> _query(string selector);
        void _select(List<IPointModel> points, string mode);
        void _layoutData();
        TrackerRenderer _widgetLayer();
        HeaderView _getHeaderView();
        FooterView _getFooterView();
    }
}
