/*
 * Computes where an annotation attaches to a single chart point on a plot whose axis mode is one
 * of two looked-up values, and handles that case as geometry around the plot center. _filter
 * admits only those modes. pointAttachmentInfo reads the annotation position model from the source
 * and hands the agent's chart point view to PointAtPosition. PointAtPosition derives a radial and
 * a tangent direction from the point's bounds and the plot center, then offsets the anchor along
 * the radial one. _onAttached registers each attached overlay with the same chart point view.
 */
using GrapeCity . ActiveReports . Core . ReportItems . Chart ;
using GrapeCity . DataVisualization . Options ;

namespace GrapeCity . ActiveReports . Core . ReportItems . Chart . Legend
{
    class AnnotationPointAttachment : PointAttachmentAgent
    {
        /// <summary>
        /// The point view serves both as the attachment target and as the owner of attached
        /// overlays; it is set once in the constructor.
        /// </summary>
        readonly IChartPointView chartView ;
        protected IChartPointView ChartView ( ) { return chartView ; }
        public override bool _filter ( IInterfaceQueryable source )
        {
            // Accepts the source only for the same two axis-mode values that PointAtPosition
            // handles; the source itself is not consulted.
            GrapeCity . DataVisualization . Options . AxisMode axisMode = ChartView ( ) . _getAxisMode ( ) ;
            return ( int ) axisMode == EmbeddedArrays . GetInt ( 2 ) || ( int ) axisMode == EmbeddedArrays . GetInt ( 1 ) ;
        }
        public override PointAttachmentInfo pointAttachmentInfo ( IInterfaceQueryable source )
        {
            // The source must expose the annotation position model under the looked-up interface
            // name; without it no attachment info is produced and the caller gets null.
            IAnnotationPositionModel positionModel = _queryInterface ( source , ResourceStrings . LookupString ( "0gvVV:6bCWf" , 58923 ) ) as IAnnotationPositionModel ;
            if ( positionModel != null )
            {
                return PointAtPosition ( ChartView ( ) , positionModel . position ) ;
            }
            return null ;
        }
        public AnnotationPointAttachment ( IChartPointView view ) { chartView = view ; }
        public override void _onAttached ( IOverlayView3 overlay ) { ArrayExtensions . Append ( ChartView ( ) . _overlayItemViews ( ) , new IOverlayView3 [ ] { overlay } ) ; }
        protected PointAttachmentInfo PointAtPosition ( IPointView point , GrapeCity . DataVisualization . Options . AnnotationPosition position )
        {
            IRectangle bounds = default ;
            CartesianPlotView3 plotView = default ;
            GrapeCity . DataVisualization . Options . AxisMode axisMode = default ;
            IPoint2 center = default , anchor = default ;
            Vector2D radialDirection = default , tangentDirection = default ;
            double angle = default ;
            DirectionPair directions = default ;
            double midAngle = default ;
            // Starts from a result with no point and the default horizontal and vertical vectors,
            // which is returned unchanged for unsupported axis modes.
            PointAttachmentInfo info = new PointAttachmentInfo ( null , VectorFactory . _buildHorizontalVector ( ) , VectorFactory . _buildVerticalVector ( ) , VectorFactory . _buildHorizontalVector ( ) , VectorFactory . _buildVerticalVector ( ) ) ;
            bounds = GetAnnotationBounds ( point ) ;
            // The anchor is the center of the point's annotation bounds, which GetAnnotationBounds
            // collapses when the symbol is hidden.
            anchor = bounds . center ;
            plotView = point . _getCartesianSeriesView ( ) . _getCartesianGroupView ( ) . _getCartesianPlotView ( ) ;
            axisMode = plotView . _getAxisMode ( ) ;
            if ( ( int ) axisMode != EmbeddedArrays . GetInt ( 2 ) && ( int ) axisMode != EmbeddedArrays . GetInt ( 1 ) )
            {
                return info ;
            }
            center = plotView . _getCenter ( ) ;
            // When the anchor sits exactly on the plot center, anchor minus center gives no
            // direction, so the radial axis supplies it instead: its start angle plus the sweep
            // divided by a looked-up constant, with the tangent turned by PI over that same
            // constant.
            if ( anchor . equalsWith ( center ) )
            {
                IRadialAxisView radialAxis = point . _getCartesianSeriesView ( ) . _getCartesianGroupView ( ) . _verticalAxisView ( ) as IRadialAxisView ;
                midAngle = radialAxis . _startAngle ( ) + radialAxis . _sweep / EmbeddedArrays . GetDouble ( 24 ) ;
                radialDirection = VectorFactory . _buildVector ( MathHelper . cos ( midAngle ) , MathHelper . sin ( midAngle ) ) ;
                tangentDirection = VectorFactory . _buildVector ( MathHelper . cos ( midAngle + MathHelper . PI / EmbeddedArrays . GetDouble ( 24 ) ) , MathHelper . sin ( midAngle + MathHelper . PI / EmbeddedArrays . GetDouble ( 24 ) ) ) ;
            }
            else
            {
                // Direction from the plot center out through the anchor, e.g. anchor (120, 80) and
                // center (100, 100) give (20, -20); the tangent is its perpendicular, with the
                // turning side chosen by a looked-up flag.
                radialDirection = VectorFactory . _buildVector ( anchor . x - center . x , anchor . y - center . y ) ;
                tangentDirection = radialDirection . _perpendicular ( EmbeddedArrays . GetInt ( 0 ) != 0 ) ;
            }
            // Center uses a clone of the anchor. Outside and Inside move from the anchor along
            // radialDirection by the bounds height divided by a looked-up constant, and Inside
            // negates that distance. Any other position value leaves info.point null.
            switch ( position )
            {
                case GrapeCity . DataVisualization . Options . AnnotationPosition . Center :
                {
                    var centerPoint = anchor . clone ( ) ;
                    info . point = centerPoint ;
                }
                break ;
                case GrapeCity . DataVisualization . Options . AnnotationPosition . Outside :
                {
                    var outsideEnd = PointCalculator . _endPoint ( anchor . x , anchor . y , radialDirection , bounds . height / EmbeddedArrays . GetDouble ( 24 ) ) ;
                    var outsidePoint = GeometryFactory . buildPoint ( outsideEnd . X , outsideEnd . Y ) ;
                    info . point = outsidePoint ;
                }
                break ;
                case GrapeCity . DataVisualization . Options . AnnotationPosition . Inside :
                {
                    var insideEnd = PointCalculator . _endPoint ( anchor . x , anchor . y , radialDirection , - bounds . height / EmbeddedArrays . GetDouble ( 24 ) ) ;
                    var insidePoint = GeometryFactory . buildPoint ( insideEnd . X , insideEnd . Y ) ;
                    info . point = insidePoint ;
                }
                break ;
            }
            // The attachment's own axes follow the circle, with x along the tangent and y along
            // the radius. The offset directions come from ChartGeometryHelpers for the angle
            // between the radial direction and the horizontal.
            info . xDir = tangentDirection ;
            angle = radialDirection . _angle ( VectorFactory . _buildHorizontalVector ( ) ) ;
            directions = ChartGeometryHelpers . _getXYDirection ( point . _getCartesianSeriesView ( ) . _getCartesianGroupView ( ) , angle ) ;
            info . xOffsetDir = directions . xDir ;
            info . yDir = radialDirection ;
            info . yOffsetDir = directions . yDir ;
            return info ;
        }
    }
}
