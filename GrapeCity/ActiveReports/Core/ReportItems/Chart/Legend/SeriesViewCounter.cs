/*
 * Counts series views across the cartesian group views visited by a plot's traversal. Each group's
 * series view count is summed into a ViewCountAccumulator passed along as the traversal state.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SeriesViewCounter {
        public static int _calculateSeriesViewCount(CartesianPlotView3 plotViews) {
            var viewCountCalculator = new ViewCountAccumulator();
            plotViews._traverseCartesianGroupView<ILayoutIndexed>((groupView, viewCountState) => {
                viewCountState.Index += groupView._getCartesianSeriesViewCount();
            }, viewCountCalculator);
            return viewCountCalculator.Index;
        }
    }
}
