/*
 * Bar-series-based plot view, created by DataPlotDefinition2, whose long interface list is met
 * entirely by its base, since the class itself only overrides series creation. It makes one
 * HighLowLabelView per data group and passes itself as the plot view; the group index is ignored.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class HighLowPlotDefinition<THost, TDefinition> : BarSeriesBase<THost, TDefinition, CartesianGroupView>, ICalloutPresenter, CartesianPlotView3, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection, ISwapAxesProvider, IAxisModeProvider, IHighLowPlotView where THost : ICoordinateSystemHostView where TDefinition : SeriesDefinition
    {
        public HighLowPlotDefinition(THost host, TDefinition definition, CartesianPlotDataModel data) : base(host, definition, data)
        {
        }
        protected override CartesianGroupView CreateSeriesView(CartesianGroupData group, int index)
        {
            return new HighLowLabelView<TDefinition, HighLowPlotDefinition<THost, TDefinition>>(this, group);
        }
    }
}
