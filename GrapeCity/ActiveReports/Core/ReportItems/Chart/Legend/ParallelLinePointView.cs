/*
 * Point view for one data point on a category axis in a parallel line series; it adds nothing to
 * its base class.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelLinePointView : CategoryAxisSymbolPoint<ParallelSeriesView, DataPoint3>
    {
        public ParallelLinePointView(ParallelSeriesView a, CategoryValue b, DataPoint3 c)
            : base(a, b, c)
        {
        }
    }
}
