/*
 * Builds the view for each data point of a cartesian series, choosing the point view class from
 * the series' axis mode; the constructor only forwards its two arguments to CartesianSeriesView2,
 * and CreatePointView is the single place that decides which point type a series gets.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using System;

    using DataVisualization;

    using ActiveReports;
    using ActiveReports.Rdl.ReportItems.Chart.I;

    using Options;
    using DataContract;

    internal class AxisModeSeriesView<T, P> : CartesianSeriesView2<T, P, IChartPointView> where T: SeriesDefinition where P:  CartesianGroupView, IDefinitionProvider<T> {
        #region constructors

        public AxisModeSeriesView(P cartesianSeriesView, SeriesData zoneView) : base(cartesianSeriesView, zoneView) { }
        #endregion

        #region methods

        /// <summary>
        /// Each new view is given the number of point views the series holds at the moment of
        /// creation as its last argument, so that value depends on how many views were already
        /// added.
        /// </summary>
        protected override IChartPointView CreatePointView(ICartesianSeriesView plotView, CartesianPointData axisView) {

              AxisMode axisMode = this._getAxisMode();
            // none gives a MarkerView, shift gives a RadialBarView, and any other mode falls
            // through to SymbolDataPointWithLabel.
            switch(axisMode) {
                case AxisMode.none:
                    return new MarkerView(plotView, axisView, plotView._getCartesianPointViews().Count);
                case AxisMode.shift:
                    return new RadialBarView(plotView, axisView, plotView._getCartesianPointViews().Count);
                default:
                    return new SymbolDataPointWithLabel(plotView, axisView, plotView._getCartesianPointViews().Count);
            }
        }
        #endregion
    }
}
