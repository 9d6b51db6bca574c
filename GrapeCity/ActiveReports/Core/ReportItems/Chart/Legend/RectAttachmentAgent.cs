/*
 * Produces a rotated attachment rectangle for a chart point's bounds, used when the annotation's
 * auto-placement state matches a looked-up flag. It narrows the base bounds for points whose
 * symbol is hidden and gives non-positive sizes a looked-up substitute. It then aligns the
 * rectangle with the group's axis directions and adds the point's automatic directions.
 */
using GrapeCity . ActiveReports . Core . ReportItems . Chart ;

namespace GrapeCity . ActiveReports . Core . ReportItems . Chart . Legend
{

    class RectAttachmentAgent : RectAttachmentAgentBase
    {
        protected override IRectangle GetBoundingRect ( IPointView point )
        {
            var bounds = base . GetBoundingRect ( point ) ;
            if ( point is IChartPointView )
            {
                if ( ! ( point as IChartPointView ) . showSymbol ( ) )
                {
                    IPoint2 center = bounds . center ;
                    bounds = GeometryFactory . buildRectangle ( center . x , center . y , EmbeddedArrays . GetDouble ( 0 ) , EmbeddedArrays . GetDouble ( 0 ) ) ;
                }
            }
            return bounds ;
        }
        /// <summary>
        /// The source is not consulted; the result always describes the view passed to the
        /// constructor.
        /// </summary>
        public override RectAttachmentInfo rectAttachmentInfo ( IInterfaceQueryable source ) { return BuildRectAttachmentInfo ( itemView ) ; }
        RectAttachmentInfo BuildRectAttachmentInfo ( IPointView point )
        {
            var directions = ChartGeometryHelpers . _getXYDirection ( point . _getCartesianSeriesView ( ) . _getCartesianGroupView ( ) , null ) ;
            var xDirection = directions . xDir ;
            var yDirection = directions . yDir ;
            var bounds = GetBoundingRect ( point ) ;
            // A width or height at or below the looked-up threshold is replaced with another
            // looked-up size before the rotated rectangle is built from it.
            if ( bounds . width <= EmbeddedArrays . GetDouble ( 0 ) )
            {
                bounds . width = EmbeddedArrays . GetDouble ( 90 ) ;
            }
            if ( bounds . height <= EmbeddedArrays . GetDouble ( 0 ) )
            {
                bounds . height = EmbeddedArrays . GetDouble ( 90 ) ;
            }
            var info = ChartGeometryHelpers . _getRotateRectangleFromRectAndDir ( xDirection , yDirection , bounds ) ;
            // The directions variable is reused: after the rectangle is built from the group
            // directions, it is refilled with the point's automatic directions for AutoXDir and
            // AutoYDir.
            directions = ChartGeometryHelpers . _PointAutoDirectionBuilder ( point ) ;
            info . AutoXDir = directions . xDir ;
            info . AutoYDir = directions . yDir ;
            return info ;
        }
        bool IsAutoPlacement ( IAnnotationPositionModel model ) { return model != null && model . placement == GrapeCity . DataVisualization . Options . Placement . Auto ; }
        public override bool _filter ( IInterfaceQueryable source )
        {
            IAnnotationPositionModel positionModel = _queryInterface ( source , ResourceStrings . LookupString ( "iom3A6Bct9335oHo" , 60470 ) ) as IAnnotationPositionModel ;
            return IsAutoPlacement ( positionModel ) == ( EmbeddedArrays . GetInt ( 0 ) != 0 ) ;
        }
        public RectAttachmentAgent ( IChartPointView view ) : base ( view ) { }
    }
}
