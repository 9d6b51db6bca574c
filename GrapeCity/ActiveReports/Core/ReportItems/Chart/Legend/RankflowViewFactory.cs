/*
 * Line series element for rankflow plots that represents each data point as a
 * ParallelSymbolPointView tied to this element, the point's category and the point.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RankflowViewFactory<T0, T1> : LineSeriesElement<T0, T1, BoundedPlotView>
        where T0 : PlotDefinition2
        where T1 : ParallelSeriesOwner, IDefinitionProvider<T0>
    {
        public RankflowViewFactory(T1 owner, DataSeries2 series) : base(owner, series)
        {
        }

        protected override BoundedPlotView CreatePointView(CategoryValue category, DataPoint3 point)
        {
            return new ParallelSymbolPointView(this, category, point);
        }
    }
}
