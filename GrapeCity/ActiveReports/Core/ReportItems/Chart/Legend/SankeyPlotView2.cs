namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Sankey radial coordinate system view
    /// </summary>
    /// <typeparam name="_TDefinition"></typeparam>
    internal class SankeyPlotView2<_TDefinition> : PolarCoordinateSystemView2<_TDefinition>, ISankeyPlotView, IPolarCoordinateSystemView, ICoordinateSystemView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IIdentifiableView, ILayoutable, IDisposableResource, IChartElement2, IDataSourceLoader
        where _TDefinition : ISankeyDefinition
    {

        /// <summary>
        /// Radial coordinateSystemView
        /// </summary>
        /// <param name="host"></param>
        /// <param name="definition"></param>
        public SankeyPlotView2(IPlotAreaView host, _TDefinition definition) :
            base(host, definition)
        {
        }

        /// <summary>
        /// getSankeyPlotView
        /// </summary>
        /// <returns></returns>
        public SankeyPlotView3 _getSankeyPlotView()
        {
            return ArrayExtensions.Get<IPlotView>(_getPlotViews(), 0) as SankeyPlotView3;
        }
    }
}
