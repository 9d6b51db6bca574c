/*
 * Specialises CartesianSeriesView2 so that each point of the series is turned into a
 * StockPointView, exposed through IHighLowSource.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianPointViewFactory<TSeries, TGroupView> : CartesianSeriesView2<TSeries, TGroupView, IHighLowSource> where TSeries : SeriesDefinition where TGroupView : CartesianGroupView, IDefinitionProvider<TSeries>
    {
        public CartesianPointViewFactory(TGroupView groupView, SeriesData seriesData) : base(groupView, seriesData)
        {
        }
        protected override IHighLowSource CreatePointView(ICartesianSeriesView seriesView, CartesianPointData pointData)
        {
            // The cast uses "as", so point data that isn't an ICandlestickPoint arrives as null.
            // The last argument is the number of point views the series view holds when this call
            // is made.
            return new StockPointView(seriesView, (object)pointData as ICandlestickPoint, seriesView._getCartesianPointViews().Count);
        }
    }
}
