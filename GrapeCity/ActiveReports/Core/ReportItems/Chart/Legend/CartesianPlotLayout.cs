/*
 * Turns the series of a cartesian chart into per-point display values, stacking them or scaling
 * them to percentages. The private cartesianGroupViewWrappers pass walks every group view and each
 * of its unfiltered series, and puts the series into PlotGroup2 buckets through the nested
 * GroupCollector, SeriesCollector and GroupMatcher, which share one Groups list. _layout resets
 * each point and then either stacks a bucket or hands it to the OnSeriesLayout hook.
 * _percentagewise divides the display values already stored on the points by per-x totals, so its
 * output depends on what StackSeries or an override wrote first.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianPlotLayout : IPlotLayout, IInterfaceQueryable, IPlotLayoutBuilder
    {
        // Methods
        private List<PlotGroup2> cartesianGroupViewWrappers(CartesianPlotView3 engineChartWrapper)
        {
            // The collector's Groups list is new on every call, so _layout and _percentagewise
            // each rebuild the buckets from the current views rather than reusing earlier ones.
            GroupCollector collector = new GroupCollector();
            collector.Groups = new List<PlotGroup2>();
            // The traversal passes each group view to VisitGroupViews with a null hit item, and
            // the Groups list fills up as a side effect.
            engineChartWrapper._traverseCartesianGroupView<IHitItem>(new Handler2<CartesianGroupView, IHitItem>(collector.VisitGroupViews), null);
            return collector.Groups;
        }

        public virtual void _layout(CartesianPlotView3 engineChartWrapper)
        {
            // Buckets come back in the order their first series was met during traversal.
            foreach (PlotGroup2 cartesianGroupViewWrapper in cartesianGroupViewWrappers(engineChartWrapper))
            {
                foreach (ICartesianSeriesView seriesView in cartesianGroupViewWrapper.SeriesViews)
                {
                    foreach (IPointView pointView in seriesView._getCartesianPointViews())
                    {
                        // Every point is reset before any new value is written, so values from an
                        // earlier layout pass cannot leak into this one.
                        pointView._resetLayout();
                    }
                }
                // A bucket with no detail definition (SeriesDefinition null) always takes the
                // OnSeriesLayout path, even when a stacked setting exists elsewhere.
                if (cartesianGroupViewWrapper.SeriesDefinition != null && cartesianGroupViewWrapper.SeriesDefinition._group == GroupingType.Stacked)
                {
                    StackSeries(cartesianGroupViewWrapper.SeriesViews, nameof(cartesianGroupViewWrapper), "GrapeCity.ActiveReports.Core.ReportItems.Chart.I.CartesianGroupViewWrapper");
                }
                else
                {
                    OnSeriesLayout(cartesianGroupViewWrapper.SeriesViews, nameof(cartesianGroupViewWrapper), "GrapeCity.ActiveReports.Core.ReportItems.Chart.I.CartesianGroupViewWrapper");
                }
            }
        }

        /// <summary>
        /// Extension point for non-stacked buckets; the base version leaves the points as reset.
        /// </summary>
        protected virtual void OnSeriesLayout(List<ICartesianSeriesView> series, string seriesViewName, string seriesViewTypeName)
        {
        }

        protected virtual void StackSeries(List<ICartesianSeriesView> series, string seriesViewName, string seriesViewTypeName)
        {
            // Maps an x-value index to the running total of the values stacked so far at that x,
            // across all series of the bucket in list order, so earlier series sit lower in the
            // stack.
            BucketDictionary<double?, double?> xValueToValueMap = new BucketDictionary<double?, double?>();
            foreach (ICartesianSeriesView seriesView in series)
            {
                foreach (IPointView currentPointView in seriesView._filterPointViews())
                {
                    double? xValueIndex = currentPointView._getXValueIndex();
                    double? previous = xValueToValueMap._get(xValueIndex);
                    // A point with no value adds 0 to the stack.
                    double? value = currentPointView._value() ?? 0.0;
                    // A range point with nothing under it gets a base of 0, while other first
                    // points keep a null previous value.
                    if (currentPointView._isRangePointView() && !previous.HasValue)
                    {
                        previous = 0.0;
                    }
                    // The previous display value is the total before this point, which is the
                    // bottom of its segment.
                    currentPointView._setPreviousDisplayValue(previous);
                    // Example: at one x, series A has value 3 and series B has value 5; A gets
                    // previous null and display 3, then B gets previous 3 and display 8.
                    if (xValueToValueMap._get(xValueIndex).HasValue)
                    {
                        xValueToValueMap._set(xValueIndex, xValueToValueMap._get(xValueIndex).Value + value.Value);
                    }
                    else
                    {
                        xValueToValueMap._set(xValueIndex, value);
                    }
                    // The display value is the updated running total, which is the top of this
                    // point's segment.
                    currentPointView._setDisplayValue(xValueToValueMap._get(xValueIndex));
                }
            }
        }

        public void _percentagewise(CartesianPlotView3 engineChartWrapper)
        {
            foreach (PlotGroup2 cartesianGroupViewWrapper in cartesianGroupViewWrappers(engineChartWrapper))
            {
                ComputePercentages(cartesianGroupViewWrapper.SeriesViews, nameof(cartesianGroupViewWrapper.SeriesViews), "GrapeCity.ActiveReports.Core.ReportItems.Chart.I.CartesianGroupViewWrapper");
            }
        }

        /// <summary>
        /// Works in two passes over the same points. The first pass sums, per x-value index, the
        /// absolute segment height |value - previous|, with a missing value or previous taken as 0.
        /// The second pass divides each point's value and previous by that total. Example: A
        /// (previous null, value 3) and B (previous 3, value 8) give a total of 3 + 5 = 8, so A
        /// shows 0.375 and B runs from 0.375 to 1.0.
        /// </summary>
        protected virtual void ComputePercentages(List<ICartesianSeriesView> seriesViews, string seriesViewName, string seriesViewTypeName)
        {
            BucketDictionary<double?, double?> xValueToCumulativeValueMap = new BucketDictionary<double?, double?>();
            foreach (ICartesianSeriesView seriesView in seriesViews)
            {
                foreach (IPointView currentPointView in seriesView._filterPointViews())
                {
                    double? xValueIndex = currentPointView._getXValueIndex();
                    double value = 0.0;
                    double previous = 0.0;
                    IPreviousValue displayValue = currentPointView._getDisplayValue();
                    if (displayValue != null)
                    {
                        if (displayValue.value.HasValue)
                        {
                            value = displayValue.value.Value;
                        }
                        if (displayValue.previous.HasValue)
                        {
                            previous = displayValue.previous.Value;
                        }
                    }
                    // Taking the absolute value makes negative segments add their size to the
                    // total instead of cancelling positive ones.
                    double range = MathHelper.abs(value - previous);
                    double? cumulative = xValueToCumulativeValueMap._get(xValueIndex);
                    xValueToCumulativeValueMap._set(xValueIndex, cumulative.HasValue ? cumulative.Value + range : range);
                }
            }
            foreach (ICartesianSeriesView seriesView in seriesViews)
            {
                foreach (IPointView currentPointView in seriesView._filterPointViews())
                {
                    double? xValueIndex = currentPointView._getXValueIndex();
                    double? cumulative = xValueToCumulativeValueMap._get(xValueIndex);
                    // An x whose total is missing or 0 keeps its values unchanged, which avoids a
                    // division by zero.
                    if (cumulative.HasValue && cumulative.Value != 0.0)
                    {
                        double value = 0.0;
                        IPreviousValue displayValue = currentPointView._getDisplayValue();
                        if (displayValue != null)
                        {
                            if (displayValue.value.HasValue)
                            {
                                value = displayValue.value.Value;
                            }
                            // A point whose previous value is null keeps it null, so the bottom of
                            // the first stacked point stays unset.
                            if (displayValue.previous.HasValue)
                            {
                                double previous = displayValue.previous.Value;
                                currentPointView._setPreviousDisplayValue(previous / cumulative.Value);
                            }
                        }
                        currentPointView._setDisplayValue(value / cumulative.Value);
                    }
                }
            }
        }

        public virtual IPlotLayout buildPlotLayout(CartesianPlotView3 engineChartWrapper, List<IPlugin> renderers)
        {
            // Returns this layout for any non-null chart view and null for a null one.
            if (engineChartWrapper == null)
            {
                return null;
            }
            return this;
        }

        public IInterfaceQueryable queryInterface(string name)
        {
            // Answers only the two names "IChartPlotLayout" and "Generic::IInterface"; any other
            // name gives null.
            if (!(name == "IChartPlotLayout") && !(name == "Generic::IInterface"))
            {
                return null;
            }
            return this;
        }

        // Nested Types
        private sealed class GroupCollector
        {
            // Fields
            public List<PlotGroup2> Groups;

            // Methods
            internal void VisitGroupViews(CartesianGroupView groupView, IHitItem hitItem)
            {
                // One SeriesCollector is made per group view, tied to that view and to this
                // collector's shared Groups list, and it visits each series of the view.
                SeriesCollector collector = new SeriesCollector();
                collector.GroupView = groupView;
                collector.Owner = this;
                collector.GroupView._traverseCartesianSeriesView<IHitItem>(new Handler2<ICartesianSeriesView, IHitItem>(collector.VisitSeriesViews), null);
            }
        }

        private sealed class SeriesCollector
        {
            // Fields
            public CartesianGroupView GroupView;
            /// <summary>
            /// Gives access to the Groups list that every series of every group view is sorted
            /// into.
            /// </summary>
            public GroupCollector Owner;

            // Methods
            internal void VisitSeriesViews(ICartesianSeriesView cartesianSeriesView, IHitItem hitItem)
            {
                // A filtered series joins no bucket, so _layout and _percentagewise never touch
                // its points.
                if (!cartesianSeriesView._isFiltered())
                {
                    GroupMatcher matcher = new GroupMatcher();
                    IGroupingKeyDefinition detailValue = cartesianSeriesView._getCartesianSeriesDataModel()._detailValue();
                    matcher.Parent = this;
                    matcher.Value = cartesianSeriesView._getCartesianSeriesDataModel()._getCartesianGroupData()._yValueDefinition();
                    // A series without a detail value is keyed with a null definition and shares a
                    // bucket only with other such series.
                    matcher.Definition = (detailValue == null) ? null : detailValue._definition();
                    // At most one bucket can match, because a new bucket is made only when none
                    // matches the same key.
                    List<PlotGroup2> list = ArrayExtensions.filter<PlotGroup2>(Owner.Groups, new Func<PlotGroup2, bool>(matcher.MatchesGroup));
                    PlotGroup2 cartesianGroupViewWrapper;
                    // The first series with a new key creates the bucket, and later ones are added
                    // after it, which fixes their stacking order.
                    if (list.Count == 0)
                    {
                        List<ICartesianSeriesView> seriesViews = new List<ICartesianSeriesView>();
                        cartesianGroupViewWrapper = new PlotGroup2(matcher.Value, matcher.Definition, seriesViews, GroupView);
                        ArrayExtensions.Append<PlotGroup2>(Owner.Groups, cartesianGroupViewWrapper);
                    }
                    else
                    {
                        cartesianGroupViewWrapper = ArrayExtensions.Get<PlotGroup2>(list, 0);
                    }
                    ArrayExtensions.Append<ICartesianSeriesView>(cartesianGroupViewWrapper.SeriesViews, cartesianSeriesView);
                }
            }
        }

        private sealed class GroupMatcher
        {
            // Fields
            public IFilterableEncoding Value;
            public IGroupedFieldDefinition Definition;
            public SeriesCollector Parent;

            // Methods
            internal bool MatchesGroup(PlotGroup2 displayNodeViewWrapper2)
            {
                // These are reference comparisons, so two definitions that are equal in content
                // but are different objects make separate buckets, and buckets from different
                // group views never merge.
                if (displayNodeViewWrapper2.ValueDefinition == Value && displayNodeViewWrapper2.SeriesDefinition == Definition)
                {
                    return displayNodeViewWrapper2.GroupView == Parent.GroupView;
                }
                return false;
            }
        }
    }
}
