/*
 * Base for agents that report a single attachment point. Subclasses implement pointAttachmentInfo,
 * the agent type is a looked-up resource string, _filter accepts every source, and _onAttached
 * does nothing unless overridden. GetAnnotationBounds gives subclasses the rectangle annotations
 * are laid out against.
 */
using GrapeCity . ActiveReports . Core . ReportItems . Chart ;
using GrapeCity . DataVisualization . Options ;

namespace GrapeCity . ActiveReports . Core . ReportItems . Chart . Legend
{
    abstract class PointAttachmentAgent : AttachmentAgent
    {
        public abstract PointAttachmentInfo pointAttachmentInfo ( IInterfaceQueryable source ) ;
        public override string _type ( ) { return ResourceStrings . LookupString ( "H3I17P4HfI64Ux" , 59527 ) ; }
        public override bool _filter ( IInterfaceQueryable source )
        {
            return true ;
        }
        public override void _onAttached ( IOverlayView3 overlay ) { }
        protected IRectangle GetAnnotationBounds ( IPointView point )
        {
            IRectangle bounds = point . _getBoundingRectangle ( ) ;
            if ( bounds == null )
            {
                bounds = EmptyRectangleFactory . _buildEmptyRectangle ( ) ;
            }
            // A null bounding rectangle has already been replaced by the empty fallback, so for a
            // chart point with a hidden symbol the center used here comes from a real rectangle.
            // That rectangle is then rebuilt from the center with the looked-up width and height.
            if ( point is IChartPointView && ! ( point as IChartPointView ) . showSymbol ( ) )
            {
                IPoint2 center = bounds . center ;
                bounds = GeometryFactory . buildRectangle ( center . x , center . y , EmbeddedArrays . GetDouble ( 0 ) , EmbeddedArrays . GetDouble ( 0 ) ) ;
            }
            var result = bounds ;
            return result ;
        }
    }
}
