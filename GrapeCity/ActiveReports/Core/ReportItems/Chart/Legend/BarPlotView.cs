/*
 * Bar plot view over a host and a bar definition. It passes the Cartesian data model on to the
 * generic Cartesian plot base, which manages the series views.
 */
using GrapeCity.ActiveReports.Core.Data.Evaluation;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BarPlotView<T0, T1> : CartesianPlotBase3<T0, T1, CartesianGroupView> where T0 : ICoordinateSystemHostView where T1 : SeriesDefinition
    {
        public BarPlotView(T0 host, T1 definition, CartesianPlotDataModel dataModel) : base(host, definition, dataModel)
        {
        }

        protected override CartesianGroupView CreateSeriesView(CartesianGroupData seriesData, int index)
        {
            return null;
        }
    }
}
