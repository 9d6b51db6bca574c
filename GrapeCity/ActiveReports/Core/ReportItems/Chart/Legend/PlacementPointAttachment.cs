/*
 * Places an annotation at the center or on an edge of a chart point's bounds when the annotation's
 * placement is Auto. _filter and pointAttachmentInfo both read the annotation position model from
 * the source and require Auto placement. PointAtPlacement then orients the attachment by the
 * group's axis directions and the point's sign, and moves the point to the bounds edge chosen by
 * the position. It returns null for the same two looked-up axis modes that
 * AnnotationPointAttachment handles.
 */
using GrapeCity . ActiveReports . Core . ReportItems . Chart ;
using GrapeCity . DataVisualization . Options ;

namespace GrapeCity . ActiveReports . Core . ReportItems . Chart . Legend
{
    class PlacementPointAttachment : PointAttachmentAgent
    {
        readonly IChartPointView chartView ;
        protected IChartPointView ChartView ( ) { return chartView ; }
        /// <summary>
        /// A null model counts as not Auto, so both callers below reject sources without a position
        /// model.
        /// </summary>
        bool IsAutoPlacement ( IAnnotationPositionModel model ) { return model != null && model . placement == GrapeCity . DataVisualization . Options . Placement . Auto ; }
        public override bool _filter ( IInterfaceQueryable source )
        {
            IAnnotationPositionModel positionModel = _queryInterface ( source , ResourceStrings . LookupString ( "5GKtKG1GN0Y26nr" , 60957 ) ) as IAnnotationPositionModel ;
            return IsAutoPlacement ( positionModel ) == true ;
        }
        public override PointAttachmentInfo pointAttachmentInfo ( IInterfaceQueryable source )
        {
            IAnnotationPositionModel positionModel = _queryInterface ( source , ResourceStrings . LookupString ( "Z579wTjE4e86xuQA" , 60277 ) ) as IAnnotationPositionModel ;
            if ( IsAutoPlacement ( positionModel ) )
            {
                return PointAtPlacement ( ChartView ( ) , positionModel . position ) ;
            }
            return null ;
        }
        public PlacementPointAttachment ( IChartPointView view ) { chartView = view ; }
        public override void _onAttached ( IOverlayView3 overlay ) { ArrayExtensions . Append ( ChartView ( ) . _overlayItemViews ( ) , new IOverlayView3 [ ] { overlay } ) ; }
        protected PointAttachmentInfo PointAtPlacement ( IPointView point , GrapeCity . DataVisualization . Options . AnnotationPosition position )
        {
            GrapeCity . DataVisualization . Options . AxisMode axisMode = default ;
            DirectionPair directions = default ;
            PointAttachmentInfo info = new PointAttachmentInfo ( null , VectorFactory . _buildHorizontalVector ( ) , VectorFactory . _buildVerticalVector ( ) , VectorFactory . _buildHorizontalVector ( ) , VectorFactory . _buildVerticalVector ( ) ) ;
            axisMode = point . _getAxisMode ( ) ;
            if ( ( int ) axisMode == EmbeddedArrays . GetInt ( 2 ) || ( int ) axisMode == EmbeddedArrays . GetInt ( 1 ) )
            {
                return null ;
            }
            directions = ChartGeometryHelpers . _getXYDirection ( point . _getCartesianSeriesView ( ) . _getCartesianGroupView ( ) , null ) ;
            info . xDir = directions . xDir ;
            info . xOffsetDir = directions . xDir ;
            info . yDir = directions . yDir ;
            info . yOffsetDir = directions . yDir ;
            // A non-positive point flips yDir so the attachment faces the other way along the
            // value direction, while yOffsetDir keeps the unflipped group direction.
            if ( ! point . _isPositive ( ) )
            {
                info . yDir = directions . yDir . _reverse ( ) ;
            }
            if ( info . yDir . _cross ( info . xDir ) < EmbeddedArrays . GetDouble ( 0 ) )
            {
                info . xDir = info . xDir . _reverse ( ) ;
            }
            IRectangle bounds = GetAnnotationBounds ( point ) ;
            info . point = bounds . center . clone ( ) ;
            // A hidden point or the enum's zero position keeps the bounds center.
            if ( ! point . _isVisible ( ) || position == 0 )
            {
                return info ;
            }
            // atStart picks the near or far edge along yDir. When yDir.Y equals the looked-up
            // threshold the point moves along x, otherwise along y. For example, bounds from left
            // 10 to right 50 with yDir.X above the threshold give x = 50 when atStart is false and
            // x = 10 when it is true.
            bool atStart = ( int ) position == EmbeddedArrays . GetInt ( 1 ) ;
            if ( info . yDir . Y == EmbeddedArrays . GetDouble ( 0 ) )
            {
                if ( info . yDir . X > EmbeddedArrays . GetDouble ( 0 ) )
                {
                    info . point . x = atStart ? bounds . left : bounds . right ;
                }
                else
                {
                    info . point . x = atStart ? bounds . right : bounds . left ;
                }
            }
            else if ( info . yDir . Y > EmbeddedArrays . GetDouble ( 0 ) )
            {
                info . point . y = atStart ? bounds . top : bounds . bottom ;
            }
            else
            {
                info . point . y = atStart ? bounds . bottom : bounds . top ;
            }
            return info ;
        }
    }
}
