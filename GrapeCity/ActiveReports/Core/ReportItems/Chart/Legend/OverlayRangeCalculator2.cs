/*
 * Computes the combined data range of a cartesian overlay's groups, optionally limited to a window
 * of x and y values. getOverlayRange copies the window into a RangeFilterState, whose IsInRange
 * drops item views whose point falls outside it, using IsWithin on the outer calculator. Each
 * group then reports a two-element range for its remaining items. These ranges are merged into one
 * AxisBounds on either the Y pair or the X pair, depending on whether the overlay is Y-related.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OverlayRangeCalculator2 : IRangeCalculator
    {
        /// <summary>
        /// Supplies the groups, their item views and the Y-related flag; set once by the
        /// constructor.
        /// </summary>
        private readonly ICartesianOverlayView _overlayView;

        /// <summary>
        /// Any window limit left null is unbounded. Only the Y pair or only the X pair of the
        /// returned bounds is filled, and if no group returns a range the bounds come back as newly
        /// constructed.
        /// </summary>
        public IRange2D getOverlayRange(double? minX = null, double? maxX = null, double? minY = null, double? maxY = null)
        {
            var state = new RangeFilterState();
            state.owner = this;
            state.minX = minX;
            state.maxX = maxX;
            state.minY = minY;
            state.maxY = maxY;
            var bounds = new AxisBounds();
            bool isYRelated = _overlayView._isYRelated();
            bool isFirst = true;
            foreach (IOverlayGroupView group in _overlayView._groups())
            {
                List<IErrorBarPointView> itemViews = group._itemViews();
                // Filtering runs only when at least one limit is given; otherwise every item view
                // of the group feeds its range.
                if (state.minX.HasValue || state.maxX.HasValue || state.minY.HasValue || state.maxY.HasValue)
                {
                    // The delegate is created on the first filtered group and cached in the state,
                    // so later groups reuse it.
                    itemViews = ArrayExtensions.filter<IErrorBarPointView>(itemViews, state.filter ?? (state.filter = new Func<IErrorBarPointView, bool>(state.IsInRange)));
                }
                List<double?> range = group._range(itemViews);
                if (range != null)
                {
                    // Index 0 holds the group's minimum and index 1 its maximum.
                    double? min = ArrayExtensions.Get<double?>(range, 0);
                    double? max = ArrayExtensions.Get<double?>(range, 1);
                    // The first group that yields a range seeds the bounds directly, since there
                    // is no earlier value to merge with; later groups are merged through
                    // MathHelper.max and MathHelper.min.
                    if (isFirst)
                    {
                        if (isYRelated)
                        {
                            bounds.minY = min;
                            bounds.maxY = max;
                        }
                        else
                        {
                            bounds.maxX = max;
                            bounds.minX = min;
                        }
                        isFirst = false;
                    }
                    else if (isYRelated)
                    {
                        bounds.maxY = MathHelper.max(new double?[] { bounds.maxY, max });
                        bounds.minY = MathHelper.min(new double?[] { bounds.minY, min });
                    }
                    else
                    {
                        bounds.maxX = MathHelper.max(new double?[] { bounds.maxX, max });
                        bounds.minX = MathHelper.min(new double?[] { bounds.minX, min });
                    }
                }
            }
            return bounds;
        }

        public OverlayRangeCalculator2(ICartesianOverlayView overlayView)
        {
            _overlayView = overlayView;
        }

        /// <summary>
        /// Both ends are inclusive and a null end has no limit: with min 0 and max 10, a value of
        /// 10 passes and -1 fails; with min null, -1 passes.
        /// </summary>
        private bool IsWithin(double value, double? min, double? max)
        {
            if (min.HasValue && value < min.Value)
            {
                return false;
            }
            if (max.HasValue && value > max.Value)
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Holds the window for the delegate passed to the filter, with a back reference to the
        /// calculator so IsWithin can be reached.
        /// </summary>
        private sealed class RangeFilterState
        {
            public OverlayRangeCalculator2 owner;
            public double? minX;
            public double? maxX;
            public double? minY;
            public double? maxY;
            public Func<IErrorBarPointView, bool> filter;

            public RangeFilterState()
            {
            }

            /// <summary>
            /// Tests the x scale value against minX and maxX, and only the upper y value against
            /// minY and maxY. A missing value skips its test, so a point without an x value is
            /// judged on y alone.
            /// </summary>
            internal bool IsInRange(IErrorBarPointView itemView)
            {
                IPointView pointView = itemView._pointView();
                CartesianGroupView groupView = pointView._getCartesianSeriesView()._getCartesianGroupView();
                double? xValue = groupView._getXScaleValue(pointView);
                if (xValue.HasValue && !owner.IsWithin((double)xValue.Value, minX, maxX))
                {
                    return false;
                }
                YRange yRange = groupView._getYScaleValue(pointView);
                double? upperY = yRange.upperY;
                if (upperY.HasValue && !owner.IsWithin((double)upperY.Value, minY, maxY))
                {
                    return false;
                }
                return true;
            }
        }
    }
}
