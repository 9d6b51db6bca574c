/*
 * Cartesian series view whose point views are StockShape objects, each built from the series view,
 * the point cast to ICandlestickPoint, and how many point views the series view holds at that
 * moment.
 */
using System;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianPointsPlot<TDefinition, TGroupView> : CartesianSeriesView2<TDefinition, TGroupView, ICalloutAnchors> where TDefinition : SeriesDefinition where TGroupView : CartesianGroupView, IDefinitionProvider<TDefinition>
    {
        public CartesianPointsPlot(TGroupView groupView, SeriesData series) : base(groupView, series)
        {
        }
        protected override ICalloutAnchors CreatePointView(ICartesianSeriesView seriesView, CartesianPointData point)
        {
            // The as cast yields null for a point that is not an ICandlestickPoint, and that null
            // is what StockShape receives.
            return new StockShape(seriesView, point as ICandlestickPoint, seriesView._getCartesianPointViews().Count);
        }
    }
}
