/*
 * Holds a pair of coordinate lists, xs and ys, passed in at construction, and exposes them through
 * IPointData.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PathData : IPointData
    {
        public PathData(System.Collections.Generic.List<double> xs, System.Collections.Generic.List<double> ys)
        {
            _xs = xs;
            _ys = ys;
        }

        /// <summary>
        /// These store the caller's lists directly, and the setters are private, so only the
        /// constructor assigns them.
        /// </summary>
        public System.Collections.Generic.List<double> _xs { get; private set; }

        public System.Collections.Generic.List<double> _ys { get; private set; }
    }
}
