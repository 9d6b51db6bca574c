/*
 * Base for run builders that hold a series shape and its ordered points. They give neighbour
 * lookup with optional wrap-around and walk points or curve segments with early cancellation.
 * Subclasses supply BuildCurveSegments, which is called lazily on first use and cached until
 * SetCurveSegments replaces the cache.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.Data.Evaluation;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class RunBuilderBase<T0, T1, T2> : IRunBuilderLegacy, IPointsTraversal where T0 : ICurveSeriesShape where T1 : ICurvePoint where T2 : IPointLayoutB
    {
        /// <summary>
        /// Called at most once per cache fill, with the same point list the builder holds.
        /// </summary>
        protected abstract List<T2> BuildCurveSegments(List<T1> points);

        private readonly T0 shapeView;

        private readonly List<T1> points;

        /// <summary>
        /// Null means not built yet. GetCurveSegments fills it on demand.
        /// </summary>
        private List<T2> curveSegments = null;

        public RunBuilderBase(T0 shapeView, List<T1> points)
        {
            this.shapeView = shapeView;
            this.points = points;
        }

        public ICurveSeriesShape _getSeriesShapeView()
        {
            return shapeView;
        }

        /// <summary>
        /// Uses the first match by reference. Without loop, the first point has no predecessor. A
        /// point not in the list always gives null.
        /// </summary>
        public ICurvePoint _getPrePoint(ICurvePoint point, bool loop)
        {
            double index = IndexOfPoint(point);
            if (index > -1)
            {
                if (loop)
                {
                    // Wraps to the end. For example, with 4 points and index 0, (0 + 4 - 1) % 4 =
                    // 3, the last point.
                    return points[((int)index + points.Count - 1) % points.Count];
                }
                else
                    if (index > 0)
                {
                    return points[(int)index - 1];
                }
            }
            return null;
        }

        public ICurvePoint _getNextPoint(ICurvePoint point, bool loop)
        {
            // Uses the last match by reference, so a point listed twice steps forward from its
            // last occurrence.
            double index = LastIndexOfPoint(point);
            if (index > -1)
            {
                if (loop)
                {
                    // Wraps to the start. For example, with 4 points and index 3, (3 + 1) % 4 = 0.
                    return points[((int)index + 1) % points.Count];
                }
                else
                    if (index < points.Count - 1)
                {
                    return points[(int)index + 1];
                }
            }
            return null;
        }

        /// <summary>
        /// The action runs for a segment before the cancel flag is checked, so the segment that
        /// sets cancel is still handled. A null context never stops the walk early.
        /// </summary>
        public void _traverseCurveSegment<TContext>(CurveSegmentAction<IPointLayoutB, TContext> action, TContext context)
            where TContext : IHitItem
        {
            var rectSegments = GetCurveSegments();
            for (var i = 0; i < rectSegments.Count; i = i + 1)
            {
                action.Invoke(rectSegments[i], i, context);
                if (context != null)
                {
                    if (context._cancel)
                    {
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Reading the length builds the segments if they are not cached yet.
        /// </summary>
        public double _getSeriesCurveSegmentLength()
        {
            return GetCurveSegments().Count;
        }

        /// <summary>
        /// Follows the same cancel rule as the segment walk, but over the raw points in list order.
        /// </summary>
        public void _traversePoint<TContext>(PointAction<IPointCoordinates, TContext> action, TContext context)
            where TContext : IHitItem
        {
            for (var i = 0; i < points.Count; i = i + 1)
            {
                action.Invoke(points[i], i, context);
                if (context != null)
                {
                    if (context._cancel)
                    {
                        break;
                    }
                }
            }
        }

        public double _getPointsLength()
        {
            return points.Count;
        }

        /// <summary>
        /// Lazy build. If a subclass returns null, the build is tried again on the next call.
        /// </summary>
        protected List<T2> GetCurveSegments()
        {
            if (curveSegments == null)
            {
                curveSegments = BuildCurveSegments(points);
            }
            return curveSegments;
        }

        /// <summary>
        /// Replaces the cache directly. Setting null forces BuildCurveSegments to run again on the
        /// next access.
        /// </summary>
        protected void SetCurveSegments(List<T2> segments)
        {
            curveSegments = segments;
        }

        protected List<T1> GetPoints()
        {
            return points;
        }

        private double IndexOfPoint(ICurvePoint point)
        {
            for (var i = 0; i < points.Count; i = i + 1)
            {
                if (IsSamePoint(point, points[i]))
                {
                    return i;
                }
            }
            return -1;
        }

        private double LastIndexOfPoint(ICurvePoint point)
        {
            for (var i = points.Count - 1; i >= 0; i = i - 1)
            {
                if (IsSamePoint(point, points[i]))
                {
                    return i;
                }
            }
            return -1;
        }

        /// <summary>
        /// Compares by identity, so an equal but separate point object counts as not found.
        /// </summary>
        private bool IsSamePoint(ICurvePoint point1, ICurvePoint point2)
        {
            return ReferenceEquals(point1, point2);
        }
    }
}
