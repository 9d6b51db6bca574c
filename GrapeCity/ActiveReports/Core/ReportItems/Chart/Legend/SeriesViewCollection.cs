/*
 * Group view for a series definition that creates an AxisModeSeriesView for every series, so each
 * point's view type follows the axis mode; zLevel is not passed on.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using DataVisualization;

    using ActiveReports;
    using ActiveReports.Rdl.ReportItems.Chart.I;
    internal class SeriesViewCollection<T, P> : CartesianSeriesViewBase<T, P> where T : SeriesDefinition where P: CartesianPlotView3, IDefinitionProvider<T> {

        #region constructors

        public SeriesViewCollection(P seriesView, CartesianGroupData axisView) : base(seriesView, axisView) { }
        #endregion
        #region methods

        protected override ICartesianSeriesView CreateSeriesView(SeriesData zoneView, int zLevel) => new AxisModeSeriesView<T, SeriesViewCollection<T, P>>(this, zoneView);
        #endregion
    }
}
