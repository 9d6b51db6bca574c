/*
 * Style applier for symbol points that casts an incoming point view back to the point type,
 * throwing an illegal-argument chart exception when the view is not both a parallel point view and
 * a series style provider.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Computation;
using GrapeCity.DataVisualization.Chart.NotNull;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SymbolPointCaster<TPoint> : PointStyleApplier<TPoint> where TPoint : IParallelPointView, ISeriesStyleProvider
    {
        public SymbolPointCaster(bool flag = false)
            : base(flag)
        {
        }

        protected override TPoint ToPoint(IPointView2 view)
        {
            if (view is IParallelPointView && view is ISeriesStyleProvider)
            {
                return (TPoint)view;
            }

            throw new ChartException2(ErrorCode.IllegalArgument);
        }
    }
}
