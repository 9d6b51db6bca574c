/*
 * Plot view that creates a RankflowViewFactory for each data series and passes itself in as that
 * series' host.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelSymbolPlot<T0, T1> : AxisSystemBase<T0, T1, ParallelSymbolSeriesBase>, IClipping, IParallelSymbolSeriesHost
        where T0 : ICoordinateSystemHostView
        where T1 : PlotDefinition2
    {
        public ParallelSymbolPlot(T0 a, T1 b, ChartContext3 c)
            : base(a, b, c)
        {
        }

        /// <summary>
        /// Called once per data series, so each series gets its own series view.
        /// </summary>
        protected override ParallelSymbolSeriesBase CreateSeriesView(DataSeries2 a)
        {
            return new RankflowViewFactory<T1, ParallelSymbolPlot<T0, T1>>(this, a);
        }
    }
}
