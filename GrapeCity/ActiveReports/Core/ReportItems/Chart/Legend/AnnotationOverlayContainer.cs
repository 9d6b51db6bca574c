/*
 * Holds the group views of a Cartesian plot for an annotation overlay and merges the bounding
 * rectangles of its visible overlay items. _buildOverlayItemViews walks the owner's Cartesian
 * group views, wraps each one in a CartesianGroupItemView and replaces the stored list. useData
 * then initializes each overlay item and runs its conditional format rules. Both useData and
 * _getBoundingRectangle take their items from _getAnnotationOverlayItemViews, which subclasses can
 * override, so they work on whatever list a subclass returns.
 */
using System.Collections.Generic;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class AnnotationOverlayContainer<T0, T1, T2> : AnnotationOverlayView<T0, T1, T2>, IAnnotationOverlayView, IOverlayItemView, IView, IInterfaceQueryable, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, AnnotationOverlayHost, IOverlayView, IBoundingRectangleProvider2, IRangePolicyProvider where T0 : CartesianPlotView3 where T1 : IAnnotation2 where T2 : IOverlayDefinition, IDataSource<T1>
    {
        private readonly List<IAnnotationOverlayModel> overlayItemViews;
        /// <summary>
        /// Empty until the first _buildOverlayItemViews call, which replaces the whole list.
        /// </summary>
        private List<GroupView> groupViews;


        public AnnotationOverlayContainer (T0 owner, T2 definition) : base (owner, definition)
        {
            overlayItemViews = new List<IAnnotationOverlayModel> ();
            groupViews = new List<GroupView> ();
        }


        public override void useData ()
        {
            // Each item is initialized before its conditional format rules run, so the rules
            // always see an initialized item.
            foreach (var arz_item in _getAnnotationOverlayItemViews ())
            {
                arz_item.initialize ();
                arz_item._runConditionalFormatRules ();
            }
        }


        public List<GroupView> _getGroupViews ()
        {
            return ArrayExtensions.asArray (groupViews);
        }


        public override List<IAnnotationOverlayModel> _getAnnotationOverlayItemViews ()
        {
            return overlayItemViews;
        }


        public override void _buildOverlayItemViews ()
        {
            // Any group views from an earlier build are discarded rather than appended to.
            groupViews = CreateGroupViews ();
        }


        protected List<GroupView> CreateGroupViews ()
        {
            var arb_groupViews = new List<GroupView> ();
            // Each group view the owner visits becomes one entry, in visit order; a null result
            // from CreateGroupView is dropped.
            _owner._traverseCartesianGroupView<IHitItem> (
                (arf_groupView, arg_data) =>
                {
                    var ari_groupView = CreateGroupView (arf_groupView);

                    if (ari_groupView != null)
                    {
                        ArrayExtensions.Append (arb_groupViews, ari_groupView);
                    }
                },
                null);

            return arb_groupViews;
        }


        protected GroupView CreateGroupView (CartesianGroupView groupView)
        {
            return new CartesianGroupItemView (this, groupView);
        }


        public IRectangle _getBoundingRectangle ()
        {
            var arl_boundingRectList = new List<IRectangle> ();

            // Hidden items, and items that don't expose IBoundingRectangleProvider2, add nothing
            // to the union.
            foreach (var ari_overlayItemView in _getAnnotationOverlayItemViews ())
            {
                if (ari_overlayItemView._isVisible () == false)
                {
                    continue;
                }

                var arb_texture = ari_overlayItemView.queryInterface (IBoundingRectangleProvider2._cid) as IBoundingRectangleProvider2;

                if (arb_texture != null)
                {
                    ArrayExtensions.Append (arl_boundingRectList, arb_texture._getBoundingRectangle ());
                }
            }

            // When no item contributes, the result is null rather than an empty rectangle, so
            // callers must check for null.
            if (arl_boundingRectList.Count > 0)
            {
                return RectangleHelper._unionOfRectangles (ArrayExtensions.toArray (arl_boundingRectList));
            }
            else
            {
                return null;
            }
        }


        public override IInterfaceQueryable queryInterface (string id)
        {
            // This one id is answered with a ClonedBounds wrapper around this container; every
            // other id falls through to the base lookup.
            if (id == "727b4fb2-bfd6-4666-bf0d-4b208e82d2e2")
            {
                return ClonedBounds.Pack (this);
            }

            return base.queryInterface (id);
        }


        public CartesianPlotView3 _getCartesianPlotView ()
        {
            // The cast can't fail, because T0 is constrained to CartesianPlotView3.
            return (CartesianPlotView3) _owner;
        }


        public IRangeCalculator buildRangePolicy ()
        {
            return new OverlayRangeCalculator (this);
        }


    }
}
