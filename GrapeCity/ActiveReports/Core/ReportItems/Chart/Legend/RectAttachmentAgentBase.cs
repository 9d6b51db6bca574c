/*
 * Base rectangle attachment bound to one point view. GetBoundingRect returns the view's bounding
 * rectangle, or an empty one when it is null. rectAttachmentInfo returns null until a subclass
 * overrides it, and _onAttached passes each attached overlay, with the view's overlay item views,
 * to ArrayExtensions.Append.
 */
using GrapeCity . ActiveReports . Core . ReportItems . Chart ;

namespace GrapeCity . ActiveReports . Core . ReportItems . Chart . Legend
{

    class RectAttachmentAgentBase : AttachmentBase
    {
        protected readonly IPointView itemView ;
        public RectAttachmentAgentBase ( IPointView view ) { itemView = view ; }
        protected virtual IRectangle GetBoundingRect ( IPointView point )
        {
            var bounds = point . _getBoundingRectangle ( ) ;
            if ( bounds == null )
            {
                return EmptyRectangleFactory . _buildEmptyRectangle ( ) ;
            }
            return bounds ;
        }
        public override RectAttachmentInfo rectAttachmentInfo ( IInterfaceQueryable source ) { return null ; }
        public override void _onAttached ( IOverlayView3 overlay ) { ArrayExtensions . Append ( itemView . _overlayItemViews ( ) , new IOverlayView3 [ ] { overlay } ) ; }
    }
}
