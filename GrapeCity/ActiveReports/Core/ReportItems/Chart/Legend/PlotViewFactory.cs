/*
 * Creates the view for the bar plot definition. Cartesian plot data gets a BarChartView bound to
 * the host, to this definition and to the data; any other data type yields null.
 */
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.VegaCore;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal partial class PlotViewFactory<T0> : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.CartesianPlotBase<T0> where T0 : IPlotAreaDefinition
    {
        protected override IPlotView CreateViewCore(ICoordinateSystemHostView host, IPlotData data)
        {
            if (data is CartesianPlotDataModel) {
                return new BarChartView<ICoordinateSystemHostView, PlotViewFactory<T0>>(host, this, data as CartesianPlotDataModel);
            }
            return null;
        }
    }
}
