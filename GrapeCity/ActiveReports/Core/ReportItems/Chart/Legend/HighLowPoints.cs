/*
 * Animation cache holding six points of a high-low source: highLowStart and highLowEnd, openStart
 * and openEnd, and closeStart and closeEnd. The constructor takes them from the source, and each
 * setter stores a clone. _assign copies all six from another IHighLowPoints, and equalsWith
 * compares all six in turn.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class HighLowPoints : PointsBase<IHighLowSource>, IHighLowPoints, IChartElement, IPointArrayCache, IAnimationCache, IEqualityChecker<IAnimationCache>
    {
        /// <summary>
        /// Any of the six fields may be null when the source lacks that point. The getters return
        /// the stored instance itself, not a copy.
        /// </summary>
        private IPoint2 highLowStart;
        private IPoint2 highLowEnd;
        private IPoint2 openStart;
        private IPoint2 openEnd;
        private IPoint2 closeStart;
        private IPoint2 closeEnd;
        public HighLowPoints(IHighLowSource source) : base(source)
        {
            // Null source points stay null; the others pass through _buildPointFromReadOnlyPoint
            // to become IPoint2 values. Each source getter is called twice, once for the null test
            // and once for the conversion.
            highLowStart = source._getHighLowStart() == null ? null : EmptyRectangleFactory._buildPointFromReadOnlyPoint(source._getHighLowStart());
            highLowEnd = source._getHighLowEnd() == null ? null : EmptyRectangleFactory._buildPointFromReadOnlyPoint(source._getHighLowEnd());
            openStart = source._getOpenStart() == null ? null : EmptyRectangleFactory._buildPointFromReadOnlyPoint(source._getOpenStart());
            openEnd = source._getOpenEnd() == null ? null : EmptyRectangleFactory._buildPointFromReadOnlyPoint(source._getOpenEnd());
            closeStart = source._getCloseStart() == null ? null : EmptyRectangleFactory._buildPointFromReadOnlyPoint(source._getCloseStart());
            closeEnd = source._getCloseEnd() == null ? null : EmptyRectangleFactory._buildPointFromReadOnlyPoint(source._getCloseEnd());
        }
        public IPoint2 _getHighLowStart()
        {
            return highLowStart;
        }
        /// <summary>
        /// Stores value.clone() rather than the passed instance, and keeps null as null; the other
        /// five setters follow the same rule.
        /// </summary>
        public void _setHighLowStart(IPoint2 value)
        {
            highLowStart = value == null ? null : value.clone();
        }
        public IPoint2 _getHighLowEnd()
        {
            return highLowEnd;
        }
        public void _setHighLowEnd(IPoint2 value)
        {
            highLowEnd = value == null ? null : value.clone();
        }
        public IPoint2 _getOpenStart()
        {
            return openStart;
        }
        public void _setOpenStart(IPoint2 value)
        {
            openStart = value == null ? null : value.clone();
        }
        public IPoint2 _getOpenEnd()
        {
            return openEnd;
        }
        public void _setOpenEnd(IPoint2 value)
        {
            openEnd = value == null ? null : value.clone();
        }
        public IPoint2 _getCloseStart()
        {
            return closeStart;
        }
        public void _setCloseStart(IPoint2 value)
        {
            closeStart = value == null ? null : value.clone();
        }
        public IPoint2 _getCloseEnd()
        {
            return closeEnd;
        }
        public void _setCloseEnd(IPoint2 value)
        {
            closeEnd = value == null ? null : value.clone();
        }
        /// <summary>
        /// Copies all six points through the setters, so each one arrives cloned and nulls are
        /// kept. Any other cache type is ignored here, and base._assign is not called.
        /// </summary>
        public override void _assign(IAnimationCache other)
        {
            if (other is IHighLowPoints)
            {
                IHighLowPoints points = other as IHighLowPoints;
                _setHighLowStart(points._getHighLowStart());
                _setHighLowEnd(points._getHighLowEnd());
                _setOpenStart(points._getOpenStart());
                _setOpenEnd(points._getOpenEnd());
                _setCloseStart(points._getCloseStart());
                _setCloseEnd(points._getCloseEnd());
            }
        }
        /// <summary>
        /// The caches are equal only when all six pairs match under _pointEqualityComparer. The
        /// pairs are checked from highLowStart to closeEnd, stopping at the first mismatch, and
        /// null handling is left to that comparer. Caches that are not IHighLowPoints fall back to
        /// base.equalsWith.
        /// </summary>
        public override bool equalsWith(IAnimationCache other)
        {
            if (other is IHighLowPoints)
            {
                IHighLowPoints points = other as IHighLowPoints;
                var comparer = PointComparers._pointEqualityComparer;
                if (comparer._equalsWith(highLowStart, points._getHighLowStart()))
                {
                    if (comparer._equalsWith(highLowEnd, points._getHighLowEnd()))
                    {
                        if (comparer._equalsWith(openStart, points._getOpenStart()))
                        {
                            if (comparer._equalsWith(openEnd, points._getOpenEnd()))
                            {
                                if (comparer._equalsWith(closeStart, points._getCloseStart()))
                                {
                                    return comparer._equalsWith(closeEnd, points._getCloseEnd());
                                }
                            }
                        }
                    }
                }
                return false;
            }
            return base.equalsWith(other);
        }
    }
}
