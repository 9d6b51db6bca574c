/*
 * Cartesian plot definition whose encodings are built by bgc and whose view is a BarSeriesGroup
 * over itself; a view is made only for CartesianPlotDataModel data, and any other data gives null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using DataVisualization;

    using ActiveReports;
    using ActiveReports.Rdl.ReportItems.Chart.I;
    using GrapeCity.DataVisualization;

    internal class ColumnEncodingPlot<T> : CartesianPlotBase<T> where T : IPlotAreaDefinition {
        protected override IEncodingsDefinition __nff8c0dca41cfb35f2bafe21d(EncodingOptions properties) => new bgc()._buildEncodingsDefinition(this, properties);
        protected override IPlotView CreateViewCore(ICoordinateSystemHostView parent, IPlotData dependencies) =>
            dependencies is CartesianPlotDataModel define?
            new BarSeriesGroup<ICoordinateSystemHostView, ColumnEncodingPlot<T>>(parent, this, define): null;
        }
}
