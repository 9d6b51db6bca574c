/*
 * Attaches annotation overlay items to the point views selected by the annotation's point path.
 * _buildOverlayItemViews first builds the group views through the base class. Then, for each
 * selected point, it finds the group view that shares the point's Cartesian group and asks the
 * subclass to create an item. _getAnnotationOverlayItemViews re-parses the point path on each call
 * and collects, from each point, the overlay items owned by this overlay. The base useData and
 * bounding rectangle work on that collected list.
 */
using System.Collections.Generic;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class SeriesOverlayBase<T0, T1, T2> : AnnotationOverlayContainer<T0, T1, T2>, AnnotationOverlayHost, IAnnotationOverlayView, IOverlayItemView, IView, IInterfaceQueryable, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, IOverlayView, IBoundingRectangleProvider2 where T0 : CartesianPlotView3 where T1 : IAnnotation2 where T2 : IOverlayDefinition, IDataSource<T1>
    {
        /// <summary>
        /// Chart items passed in at construction; this class only stores them for subclasses.
        /// </summary>
        protected readonly List<IChartItem3> pathItems;


        protected abstract IPointContainerView CreateSeriesOverlayItem (IPointView point, GroupView groupView);


        public SeriesOverlayBase (T0 owner, T2 definition, List<IChartItem3> items) : base (owner, definition)
        {
            pathItems = items;
        }


        public override void _buildOverlayItemViews ()
        {
            // Group views must exist before the loop, because FindGroupView searches them.
            base._buildOverlayItemViews ();

            foreach (var ard_point in GetPointViews ())
            {
                if (ard_point is IPointView)
                {
                    var art_point = ard_point as IPointView;
                    var ari_pointViewGroup = FindGroupView (art_point);

                    // The returned item is not stored here; items are collected later from each
                    // point's _overlayItemViews.
                    CreateSeriesOverlayItem (art_point, ari_pointViewGroup);
                }
            }
        }


        private GroupView FindGroupView (IPointView point)
        {
            foreach (var ary_group in _getGroupViews ())
            {
                // Group views are matched by reference on the Cartesian group view. The first
                // match wins, and null is passed on when nothing matches.
                if ((object) ary_group._getCartesianGroupView () != (object) point._getCartesianSeriesView ()._getCartesianGroupView ())
                {
                    continue;
                }

                return ary_group;
            }

            return null;
        }


        protected IPointContainerView AsOverlayItem (IOverlayView3 view)
        {
            // Items whose overlay is a different instance give null and are skipped by the caller.
            if ((object) view._getOverlayView () == (object) this)
            {
                return view as IPointContainerView;
            }
            else
            {
                return null;
            }
        }


        public override List<IAnnotationOverlayModel> _getAnnotationOverlayItemViews ()
        {
            var arz_overlayItemViews = new List<IAnnotationOverlayModel> ();
            var arj_points = GetPointViews ();

            foreach (var arn_point in arj_points)
            {
                // Points that aren't an IPointView contribute no items.
                if (arn_point is IPointView)
                {
                    var arr_point = arn_point as IPointView;

                    var oneOf_itemViewArray = arr_point._overlayItemViews ();
                    foreach (var ari_itemView in oneOf_itemViewArray)
                    {
                        var ars_overlayItemView = AsOverlayItem (ari_itemView);
                        
                        if (ars_overlayItemView != null)
                        {
                            ArrayExtensions.Append (arz_overlayItemViews, ars_overlayItemView);
                        }
                    }
                }
            }

            return arz_overlayItemViews;
        }


        protected List<IPointView2> GetPointViews ()
        {
            // The path is parsed again on every call, so the result follows the current point
            // views. A null parse result becomes an empty list, so callers can loop without
            // checking for null.
            var ary_points = ChartGeometryHelpers._parsePointPath ((IPlotView) _owner, _getOption ().pointPath);
            if (ary_points == null)
            {
                ary_points = new List<IPointView2> ();
            }

            return ary_points;
        }


    }
}
