/*
 * Supplies a static animator factory for chart views; as written it returns null for every view,
 * so callers get no animator.
 */
using GrapeCity.DataVisualization.Basic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class AnimationHost {

        public static IAnimator CreateAnimator(IChartView chartView) {
            return null;
        }
    }
}
