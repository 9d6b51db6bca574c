/*
 * Holds a path as parallel per-segment lists of x and y coordinates and reports its segment count
 * and emptiness.
 */
using System.Linq;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SegmentedPath : ISegmentedPathData
    {
        private List<List<double>> _segmentXs;
        private List<List<double>> _segmentYs;

        public SegmentedPath(List<List<double>> segmentXs, List<List<double>> segmentYs)
        {
            _segmentXs = segmentXs;
            _segmentYs = segmentYs;
        }


        public List<List<double>> _getSegmentXs()
        {
            return _segmentXs;
        }

        public List<List<double>> _getSegmentYs()
        {
            return _segmentYs;
        }

        /// <summary>
        /// If the two lists differ in length, the longer one sets the count.
        /// </summary>
        public double _getSegmentCount()
        {
            return System.Math.Max(_segmentXs.Count, _segmentYs.Count);
        }

        /// <summary>
        /// Also true when both outer lists are empty, since All holds on an empty list.
        /// </summary>
        public bool _isEmpty()
        {
            var a = _segmentXs.All(x => x.Count == 0);
            var b = _segmentYs.All(x => x.Count == 0);
            return a && b;
        }
    }
}
