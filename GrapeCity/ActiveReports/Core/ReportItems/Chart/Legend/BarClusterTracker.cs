/*
 * Keeps one tracker per cartesian coordinate-system view, holding a two-level dictionary of bar
 * cluster groups, and answers counts from it. The static accessor creates the tracker lazily and
 * stores it on the view, so repeated calls share the same state. _resetClusterGroups empties the
 * dictionary and lets each bar plot view refill it, so it must run before the counts reflect the
 * current plots.
 */
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.VegaCore;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BarClusterTracker
    {
        private readonly ICartesianCoordinateSystemView coordinateSystemView;

        /// <summary>
        /// Maps an outer key to an inner dictionary; the count methods report inner sizes, and the
        /// bar plot views decide what the keys are.
        /// </summary>
        private BucketDictionary<string, BucketDictionary<string, double>> clusterGroups;

        public static BarClusterTracker _barExtension(ICartesianCoordinateSystemView view)
        {
            if (view != null) {
                BarClusterTracker tracker = view._barExtension;
                if (tracker == null) {
                    view._barExtension = tracker = new BarClusterTracker(view);
                }
                return tracker;
            }
            return null;
        }

        /// <summary>
        /// Returns the size of one outer key's inner dictionary, or 0 when the key is absent.
        /// </summary>
        public double _clusterCount(string key)
        {
            if (clusterGroups._has(key)) {
                return clusterGroups._get(key)._size;
            }
            return 0;
        }

        /// <summary>
        /// Sums the inner sizes across all outer keys. For example, groups of sizes 2 and 3 give 5;
        /// an empty dictionary gives 0.
        /// </summary>
        public double _cluster()
        {
            double count = 0;
            if (clusterGroups._size > 0) {
                foreach (string key in clusterGroups._keys) {
                    count += clusterGroups._get(key)._size;
                }
            }
            return count;
        }

        public BarClusterTracker(ICartesianCoordinateSystemView view)
        {
            coordinateSystemView = view;
            clusterGroups = new BucketDictionary<string, BucketDictionary<string, double>>();
        }

        public void _resetClusterGroups()
        {
            clusterGroups._clear();
            // Only BarPlotView instances fill the groups; other plot views on the same coordinate
            // system are skipped.
            IPlotView[] plotViews = coordinateSystemView._getPlotListView()._getPlotViews();
            for (int i = 0; i < plotViews.Length; i++) {
                IPlotView plotView = plotViews[i];
                if (plotView is BarPlotView) {
                    (plotView as BarPlotView)._resetClusterGroups(clusterGroups);
                }
            }
        }

        public bool showSymbol()
        {
            return false;
        }
    }
}
