/*
 * Plot view that renders each data series as a ParallelLineRenderer and passes itself in as that
 * renderer's host.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelLinePlot<T0, T1> : RadialSeriesViewBase<T0, T1, ParallelSeriesView>, IAxisAware, IParallelLineSeriesHost
        where T0 : ICoordinateSystemHostView
        where T1 : PlotDefinition2
    {
        public ParallelLinePlot(T0 a, T1 b, ChartContext3 c)
            : base(a, b, c)
        {
        }

        /// <summary>
        /// Called once per data series, so each series gets its own renderer instance.
        /// </summary>
        protected override ParallelSeriesView CreateSeriesView(DataSeries2 a)
        {
            return new ParallelLineRenderer<T1, ParallelLinePlot<T0, T1>>(this, a);
        }
    }
}
