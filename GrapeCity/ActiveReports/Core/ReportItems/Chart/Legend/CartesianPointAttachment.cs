/*
 * Computes the attachment point and directions for an annotation bound either to a data value or
 * to the center of a cartesian group view. pointAttachmentInfo needs both a point model and an
 * annotation position model from the source. A centered point attaches at the plot center; any
 * other point goes through AttachmentFromValues. That method converts the x and y values with
 * ValueToCoordinate, as an angle and radius around the center for the two looked-up axis modes or
 * as horizontal and vertical positions otherwise, and then picks the attachment axes from
 * placement and position.
 */
using GrapeCity . DataVisualization . Options ;

namespace GrapeCity . ActiveReports . Core . ReportItems . Chart . Legend
{
    class CartesianPointAttachment : PointAttachmentAgent
    {
        /// <summary>
        /// Group view whose axes, swap flag, axis mode and center drive every coordinate this agent
        /// computes; it is set once in the constructor.
        /// </summary>
        readonly CartesianGroupView plotView ;
        protected CartesianGroupView PlotView ( ) { return plotView ; }
        public override PointAttachmentInfo pointAttachmentInfo ( IInterfaceQueryable source )
        {
            Vector2D xDirection = default , yDirection = default ;
            GrapeCity . DataVisualization . Options . AxisMode axisMode = default ;
            IRadialAxisView radialAxis = default ;
            double midAngle = default ;
            IPoint pointModel = _queryInterface ( source , ResourceStrings . LookupString ( "YgP7LHzqN." , 61137 ) ) as IPoint ;
            IAnnotationPositionModel positionModel = _queryInterface ( source , ResourceStrings . LookupString ( "b29776d762436c74324c" , 62435 ) ) as IAnnotationPositionModel ;
            // Both models must be present; if either query fails the method returns null rather
            // than a partial result.
            if ( pointModel != null )
            {
                if ( positionModel != null )
                {
                    if ( pointModel . _center ( ) )
                    {
                        DirectionPair directions = ChartGeometryHelpers . _getXYDirection ( PlotView ( ) , null ) ;
                        axisMode = PlotView ( ) . _getAxisMode ( ) ;
                        // For the two looked-up axis modes, the attachment axes are built from the
                        // radial axis's start angle and sweep. The offset directions are then
                        // replaced by a horizontal vector and a vector from looked-up components
                        // instead of the group defaults.
                        if ( ( int ) axisMode == EmbeddedArrays . GetInt ( 2 ) || ( int ) axisMode == EmbeddedArrays . GetInt ( 1 ) )
                        {
                            radialAxis = PlotView ( ) . _verticalAxisView ( ) as IRadialAxisView ;
                            midAngle = radialAxis . _startAngle ( ) + radialAxis . _sweep / EmbeddedArrays . GetDouble ( 24 ) ;
                            xDirection = VectorFactory . _buildVector ( MathHelper . cos ( midAngle + MathHelper . PI / EmbeddedArrays . GetDouble ( 24 ) ) , MathHelper . sin ( midAngle + MathHelper . PI / EmbeddedArrays . GetDouble ( 24 ) ) ) ;
                            yDirection = VectorFactory . _buildVector ( MathHelper . cos ( midAngle ) , MathHelper . sin ( midAngle ) ) ;
                            directions . xDir = VectorFactory . _buildHorizontalVector ( ) ;
                            directions . yDir = VectorFactory . _buildVector ( EmbeddedArrays . GetDouble ( 0 ) , EmbeddedArrays . GetDouble ( 1 ) ) ;
                        }
                        else
                        {
                            xDirection = directions . xDir ;
                            yDirection = directions . yDir ;
                        }
                        return new PointAttachmentInfo ( GeometryFactory . buildPoint ( PlotView ( ) . CenterX ( ) , PlotView ( ) . CenterY ( ) ) , xDirection , yDirection , directions . xDir , directions . yDir ) ;
                    }
                    else
                    {
                        return AttachmentFromValues ( pointModel . x , pointModel . y , positionModel . placement , positionModel . position ) ;
                    }
                }
            }
            return null ;
        }
        public CartesianPointAttachment ( CartesianGroupView view ) { plotView = view ; }
        PointAttachmentInfo AttachmentFromValues ( double xValue , double yValue , GrapeCity . DataVisualization . Options . Placement placement , GrapeCity . DataVisualization . Options . AnnotationPosition position )
        {
            GrapeCity . DataVisualization . Options . AxisMode axisMode = default ;
            double ? radius = default ;
            IAxisView angleAxis = default , radiusAxis = default , verticalAxis = default , horizontalAxis = default ;
            double ? xCoordinate = default , yCoordinate = default ;
            PointAttachmentInfo info = new PointAttachmentInfo ( null , VectorFactory . _buildHorizontalVector ( ) , VectorFactory . _buildVerticalVector ( ) , VectorFactory . _buildHorizontalVector ( ) , VectorFactory . _buildVerticalVector ( ) ) ;
            // Here the axis mode is read from the plot definition reached through the plot view,
            // not from the group view used in pointAttachmentInfo.
            axisMode = PlotView ( ) . _getCartesianPlotView ( ) . _getCartesianPlotDefinition ( ) . _getAxisMode ( ) ;
            if ( ( int ) axisMode == EmbeddedArrays . GetInt ( 2 ) || ( int ) axisMode == EmbeddedArrays . GetInt ( 1 ) )
            {
                double ? angle = null ;
                radius = null ;
                // In this mode the vertical axis supplies the angle and the horizontal axis the
                // radius. With swapped axes the x value becomes the angle and the y value the
                // radius; otherwise it is the reverse.
                angleAxis = PlotView ( ) . _verticalAxisView ( ) ;
                radiusAxis = PlotView ( ) . _horizontalAxisView ( ) ;
                if ( PlotView ( ) . _getSwapAxes ( ) )
                {
                    angle = ValueToCoordinate ( angleAxis , xValue ) ;
                    radius = MathHelper . PI / EmbeddedArrays . GetDouble ( 24 ) + ValueToCoordinate ( radiusAxis , yValue ) ;
                }
                else
                {
                    angle = ValueToCoordinate ( angleAxis , yValue ) ;
                    radius = ValueToCoordinate ( radiusAxis , xValue ) ;
                }
                // Offset directions are taken for the computed angle even when it is null, while
                // the attachment axes and point are set only once both angle and radius exist.
                DirectionPair angleDirections = ChartGeometryHelpers . _getXYDirection ( PlotView ( ) , angle ) ;
                info . xOffsetDir = angleDirections . xDir ;
                info . yOffsetDir = angleDirections . yDir ;
                if ( angle . HasValue && radius . HasValue )
                {
                    info . yDir = VectorFactory . _buildVector ( MathHelper . cos ( angle ) , MathHelper . sin ( angle ) ) ;
                    info . xDir = VectorFactory . _buildVector ( MathHelper . cos ( angle + MathHelper . PI / EmbeddedArrays . GetDouble ( 24 ) ) , MathHelper . sin ( angle + MathHelper . PI / EmbeddedArrays . GetDouble ( 24 ) ) ) ;
                    // Converts angle and radius to plot coordinates around the group center:
                    // radius 50 with a cosine of 0.6 and a sine of 0.8 lands 30 along x and 40
                    // along y from the center. If angle or radius is null, info.point stays null.
                    info . point = GeometryFactory . buildPoint ( PlotView ( ) . CenterX ( ) + radius . Value * MathHelper . cos ( angle ) , PlotView ( ) . CenterY ( ) + radius . Value * MathHelper . sin ( angle ) ) ;
                }
                return info ;
            }
            // With swapped axes the values trade places before conversion, so x 3 and y 5 put 5 on
            // the horizontal axis and 3 on the vertical; the yValue tested below for the flip is
            // the swapped one.
            if ( PlotView ( ) . _getSwapAxes ( ) )
            {
                var swap = xValue ;
                xValue = yValue ;
                yValue = swap ;
            }
            var directions = ChartGeometryHelpers . _getXYDirection ( PlotView ( ) , null ) ;
            horizontalAxis = PlotView ( ) . _horizontalAxisView ( ) ;
            verticalAxis = PlotView ( ) . _verticalAxisView ( ) ;
            info . xDir = directions . xDir ;
            info . yDir = directions . yDir ;
            info . xOffsetDir = directions . xDir ;
            info . yOffsetDir = directions . yDir ;
            xCoordinate = ValueToCoordinate ( horizontalAxis , xValue ) ;
            yCoordinate = ValueToCoordinate ( verticalAxis , yValue ) ;
            // A position other than the enum's zero value lets the placement choose the axes. Auto
            // flips yDir for a y value below the looked-up threshold, and Top, Left, Right and
            // Bottom set fixed vector pairs. Any other placement keeps the group defaults.
            if ( position != 0 )
            {
                switch ( placement )
                {
                    case GrapeCity . DataVisualization . Options . Placement . Auto : info . yDir = yValue < EmbeddedArrays . GetDouble ( 0 ) ? directions . yDir . _reverse ( ) : info . yDir ;
                    break ;
                    case GrapeCity . DataVisualization . Options . Placement . Top :
                    {
                        info . yDir = VectorFactory . _buildVerticalVector ( ) ;
                        info . xDir = VectorFactory . _buildHorizontalVector ( ) ;
                    }
                    break ;
                    case GrapeCity . DataVisualization . Options . Placement . Left :
                    {
                        info . yDir = VectorFactory . _buildVector ( EmbeddedArrays . GetDouble ( 25 ) , EmbeddedArrays . GetDouble ( 0 ) ) ;
                        info . xDir = VectorFactory . _buildVerticalVector ( ) ;
                    }
                    break ;
                    case GrapeCity . DataVisualization . Options . Placement . Right :
                    {
                        info . yDir = VectorFactory . _buildHorizontalVector ( ) ;
                        info . xDir = VectorFactory . _buildVector ( EmbeddedArrays . GetDouble ( 0 ) , EmbeddedArrays . GetDouble ( 1 ) ) ;
                    }
                    break ;
                    case GrapeCity . DataVisualization . Options . Placement . Bottom :
                    {
                        info . yDir = VectorFactory . _buildVector ( EmbeddedArrays . GetDouble ( 0 ) , EmbeddedArrays . GetDouble ( 1 ) ) ;
                        info . xDir = VectorFactory . _buildVector ( EmbeddedArrays . GetDouble ( 25 ) , EmbeddedArrays . GetDouble ( 0 ) ) ;
                    }
                    break ;
                }
            }
            else
            {
                // For the zero position only the Auto-style flip applies, whatever the placement.
                info . yDir = yValue < EmbeddedArrays . GetDouble ( 0 ) ? directions . yDir . _reverse ( ) : info . yDir ;
            }
            // When the cross product of yDir and xDir falls below the looked-up threshold, xDir is
            // reversed; PlacementPointAttachment applies the same test.
            if ( info . yDir . _cross ( info . xDir ) < EmbeddedArrays . GetDouble ( 0 ) )
            {
                var reversed = info . xDir . _reverse ( ) ;
                info . xDir = reversed ;
            }
            // The point is set only when both axes produced a coordinate; a null from either
            // conversion leaves info.point null while the directions are still returned.
            if ( xCoordinate . HasValue )
            {
                if ( yCoordinate . HasValue )
                {
                    info . point = GeometryFactory . buildPoint ( xCoordinate . Value , yCoordinate . Value ) ;
                }
            }
            return info ;
        }
        /// <summary>
        /// Converts a data value to a coordinate through the axis scale model, whose result may be
        /// null.
        /// </summary>
        double ? ValueToCoordinate ( IAxisView axis , double value )
        {
            if ( axis is IRadialAxisView )
            {
                IRadialAxisView radialAxis = axis as IRadialAxisView ;
                // For a radial axis whose definition has orientation zero, the axis's radius
                // offset is added to the value before scaling; every other axis scales the raw
                // value.
                if ( radialAxis . _getDefinition ( ) . _orientation == 0 )
                {
                    return radialAxis . _scaleModel . _value ( value + radialAxis . _getRadiusOffset ( ) ) ;
                }
            }
            return axis . _scaleModel . _value ( value ) ;
        }
    }
}
