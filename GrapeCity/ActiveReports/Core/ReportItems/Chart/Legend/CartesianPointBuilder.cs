/*
 * Turns the points of one cartesian series into symbol point views. Each point whose group encodes
 * y values as a range is left out. The resulting views are collected in the list passed to
 * FillPointViews.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianPointBuilder<T0, T1> : CartesianSeriesView2<T0, T1, ChartPointView>
        where T0 : SeriesDefinition
        where T1 : CartesianGroupView, IDefinitionProvider<T0>
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="CartesianPointBuilder{T0, T1}"/> class.
        /// </summary>
        public CartesianPointBuilder(T1 plot, SeriesData ser) : base( plot, ser)
        {
        }

        protected override void FillPointViews(System.Collections.Generic.List<ChartPointView> pvs, SeriesData ser)
        {
            foreach (var pt in ser._getCartesianPointsData())
            {
                if (CreatePointView(this, pt) is ChartPointView pv)  // Skip data points that aren't appropriate for this chart type
                    pvs.Add(pv);
            }
        }

        protected override ChartPointView CreatePointView(ICartesianSeriesView view, CartesianPointData item)
        {
            var grpData = item._getCartesianGroupData();
            bool rangeValues = grpData._yValueDefinition() is IRangeFieldEncoding;
            // The new view's index is the number of point views the view already holds, e.g. 3
            // when three exist. Range-encoded groups get null instead.
            return rangeValues ? null : new SymbolDataPoint( view, item, view._getCartesianPointViews().Count);
        }
    }
}
