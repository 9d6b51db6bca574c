/*
 * Turns chart legend shape descriptors into IPath objects built from move, line, quadratic-curve,
 * canvas-arc and close commands, and samples such paths back into lists of x and y coordinates.
 * Each path builder collects commands from PathCommandBuilder._defaultPathCommandBuilder and
 * passes the list to PathBuilder2._defaultPathBuilder. The two rounded builders return null when
 * there is nothing to round. Sampling makes two passes over one command list:
 * _buildStepsSortedByLengthOfCommands weighs each command by its squared chord length,
 * _getCommandLengths turns those weights into per-command sample counts, and _createPtsFromPath
 * interpolates each segment with its count, handing arcs to _createCanvasArcPathCoordinates.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using GrapeCity.DataVisualization.Chart;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// Has no fields; every member is static and reads only its arguments and the shared default
    /// builders.
    /// </summary>
    internal class ShapeBuilder4
    {
        /// <summary>
        /// Builds a rectangle whose corners are each replaced by a quadratic curve, with separate
        /// horizontal and vertical radii per corner; returns null for a degenerate size or an
        /// absent radius.
        /// </summary>
        public static IPath _buildRectangleWithBorderRadius(double x, double y, double width, double height, IBorderRadius borderRadius)
        {
            IPathCommandBuilder pathCommandBuilder = PathCommandBuilder._defaultPathCommandBuilder;

            var pathCommands = new List<IPathCommand>();

            // A zero width or height gives nothing to round, and a null borderRadius gives no
            // radii, so both exit before any radius is resolved.
            if (borderRadius == null || width == 0 || height == 0)
            {
                return null;
            }

            // When neither axis holds a radius value there is nothing to round, and null is
            // returned rather than a square-cornered path.
            if (StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.horizontalRadius) && StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.verticalRadius))
            {
                return null;
            }

            // The ratio is computed once from the whole option and the full width and height, then
            // passed unchanged to all eight _getCssPixelValueWithRatio calls below.
            var ratio = BorderRadiusHelper._ratioOfConvertPercentageToPixel(borderRadius, width, height);

            // The null-conditional access yields a null corner value when a whole axis is missing;
            // that null is handed on to the helper as is.
            var horizontalRadiusTopLeft = borderRadius.horizontalRadius?.topLeft;
            var horizontalRadiusTopRight = borderRadius.horizontalRadius?.topRight;
            var horizontalRadiusBottomLeft = borderRadius.horizontalRadius?.bottomLeft;
            var horizontalRadiusBottomRight = borderRadius.horizontalRadius?.bottomRight;

            var verticalRadiusTopLeft = borderRadius.verticalRadius?.topLeft;
            var verticalRadiusTopRight = borderRadius.verticalRadius?.topRight;
            var verticalRadiusBottomLeft = borderRadius.verticalRadius?.bottomLeft;
            var verticalRadiusBottomRight = borderRadius.verticalRadius?.bottomRight;

            // Horizontal radii resolve against the width and vertical radii against the height, so
            // each corner gets its own width and height.
            var radiusTopLeftWidth = BorderRadiusHelper._getCssPixelValueWithRatio(horizontalRadiusTopLeft, width, ratio);
            var radiusTopLeftHeight = BorderRadiusHelper._getCssPixelValueWithRatio(verticalRadiusTopLeft, height, ratio);
            var radiusTopRightWidth = BorderRadiusHelper._getCssPixelValueWithRatio(horizontalRadiusTopRight, width, ratio);
            var radiusTopRightHeight = BorderRadiusHelper._getCssPixelValueWithRatio(verticalRadiusTopRight, height, ratio);

            var radiusBottomRightWidth = BorderRadiusHelper._getCssPixelValueWithRatio(horizontalRadiusBottomRight, width, ratio);
            var radiusBottomRightHeight = BorderRadiusHelper._getCssPixelValueWithRatio(verticalRadiusBottomRight, height, ratio);
            var radiusBottomLeftWidth = BorderRadiusHelper._getCssPixelValueWithRatio(horizontalRadiusBottomLeft, width, ratio);
            var radiusBottomLeftHeight = BorderRadiusHelper._getCssPixelValueWithRatio(verticalRadiusBottomLeft, height, ratio);

            // The outline starts on the top edge just past the top-left radius and runs right,
            // down, left and up. Each corner is a quadratic curve whose control point is the sharp
            // corner itself. Example: x=0, y=0, width=100, height=50 and every radius 10 give move
            // (10,0), line (90,0), curve via (100,0) to (100,10), line (100,40), and so on, ending
            // with a curve via (0,0) back to (10,0), so the close adds no visible segment.
            pathCommands.AddRange(new IPathCommand[]{
                pathCommandBuilder._buildMoveToPathCommand(x + radiusTopLeftWidth, y),
                pathCommandBuilder._buildLineToPathCommand(x + width - radiusTopRightWidth, y),
                pathCommandBuilder._buildQuadraticCurveToPathCommand(x + width, y, x + width, y + radiusTopRightHeight),
                pathCommandBuilder._buildLineToPathCommand(x + width, y + height - radiusBottomRightHeight),
                pathCommandBuilder._buildQuadraticCurveToPathCommand(x + width, y + height, x + width - radiusBottomRightWidth, y + height),
                pathCommandBuilder._buildLineToPathCommand(x + radiusBottomLeftWidth, y + height),
                pathCommandBuilder._buildQuadraticCurveToPathCommand(x, y + height, x, y + height - radiusBottomLeftHeight),
                pathCommandBuilder._buildLineToPathCommand(x, y + radiusTopLeftHeight),
                pathCommandBuilder._buildQuadraticCurveToPathCommand(x, y, x + radiusTopLeftWidth, y),
                pathCommandBuilder._buildClosePathCommand()});

            return PathBuilder2._defaultPathBuilder._buildPath(pathCommands);
        }

        /// <summary>
        /// Builds one donut band between innerRadius and outerRadius from startAngle over
        /// sweepAngle with rounded corners. Horizontal radii are measured across the band, along
        /// the radius, and vertical radii along the arc; returns null when the band or option is
        /// degenerate.
        /// </summary>
        public static IPath _buildDonutSegmentWithBorderRadius(double centerX, double centerY, double outerRadius, double innerRadius, double startAngle, double sweepAngle, IBorderRadius borderRadius)
        {
            var pathCommandBuilder = PathCommandBuilder._defaultPathCommandBuilder;

            var pathCommands = new List<IPathCommand>();

            // bandWidth is the arc length along the middle circle; the later divisions by
            // midRadius turn lengths along it back into angles. Example: outer 100, inner 60,
            // sweep π/2 give midRadius 80 and bandWidth about 125.66.
            var midRadius = (outerRadius + innerRadius) / 2;
            var bandWidth = midRadius * sweepAngle;

            // The band thickness plays the role of the rectangle width; 40 in the example above.
            var bandRadiusDifference = outerRadius - innerRadius;

            // Zero thickness or zero arc length, which includes a zero sweep or a zero midRadius,
            // leaves no area to round.
            if (borderRadius == null || bandRadiusDifference == 0 ||
                bandWidth == 0)
            {
                return null;
            }

            if (StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.horizontalRadius) && StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.verticalRadius))
            {
                return null;
            }

            // The band is treated as a rectangle whose width is its thickness and whose height is
            // its middle arc length.
            var ratio = BorderRadiusHelper._ratioOfConvertPercentageToPixel(borderRadius, bandRadiusDifference, bandWidth);

            var horizontalRadiusTopLeft = borderRadius.horizontalRadius?.topLeft;
            var horizontalRadiusTopRight = borderRadius.horizontalRadius?.topRight;
            var horizontalRadiusBottomLeft = borderRadius.horizontalRadius?.bottomLeft;
            var horizontalRadiusBottomRight = borderRadius.horizontalRadius?.bottomRight;

            var verticalRadiusTopLeft = borderRadius.verticalRadius?.topLeft;
            var verticalRadiusTopRight = borderRadius.verticalRadius?.topRight;
            var verticalRadiusBottomLeft = borderRadius.verticalRadius?.bottomLeft;
            var verticalRadiusBottomRight = borderRadius.verticalRadius?.bottomRight;

            // Corner mapping: topLeft rounds the outer circle at endAngle, topRight the inner
            // circle at endAngle, bottomRight the inner circle at startAngle, and bottomLeft the
            // outer circle at startAngle.
            var radiusTopMiddleWidth = BorderRadiusHelper._getCssPixelValueWithRatio(horizontalRadiusTopLeft, bandRadiusDifference, ratio);
            var radiusTopMiddleHeight = BorderRadiusHelper._getCssPixelValueWithRatio(verticalRadiusTopLeft, bandWidth, ratio);
            var radiusTopOuterWidth = BorderRadiusHelper._getCssPixelValueWithRatio(horizontalRadiusTopRight, bandRadiusDifference, ratio);
            var radiusTopOuterHeight = BorderRadiusHelper._getCssPixelValueWithRatio(verticalRadiusTopRight, bandWidth, ratio);

            var radiusBottomOuterWidth = BorderRadiusHelper._getCssPixelValueWithRatio(horizontalRadiusBottomRight, bandRadiusDifference, ratio);
            var radiusBottomOuterHeight = BorderRadiusHelper._getCssPixelValueWithRatio(verticalRadiusBottomRight, bandWidth, ratio);
            var radiusBottomInnerWidth = BorderRadiusHelper._getCssPixelValueWithRatio(horizontalRadiusBottomLeft, bandRadiusDifference, ratio);
            var radiusBottomInnerHeight = BorderRadiusHelper._getCssPixelValueWithRatio(verticalRadiusBottomLeft, bandWidth, ratio);

            // endAngle is the angle of the edge where the outline begins.
            double endAngle = startAngle + sweepAngle;

            // Each value is the angle where a corner curve meets a circle, found by converting an
            // arc-length radius to an angle with midRadius. topMiddleBottomHeight equals endAngle
            // minus radiusTopMiddleHeight / midRadius, so 10 px with midRadius 80 gives an offset
            // of 0.125 rad. The same angle is used on both circles, so on an inner circle of 60 it
            // spans 7.5 px and on an outer circle of 100 it spans 12.5 px.
            double topMiddleBottomHeight = startAngle + (bandWidth - radiusTopMiddleHeight) / midRadius;
            double topOuterBottomHeight = startAngle + (bandWidth - radiusTopOuterHeight) / midRadius;
            double bottomOuterTopHeight = startAngle + radiusBottomOuterHeight / midRadius;
            double bottomInnerTopHeight = startAngle + radiusBottomInnerHeight / midRadius;

            // Start point: on the endAngle edge, radiusTopMiddleWidth inward from the outer
            // circle.
            var startPoint1 = GeometryFactory.buildPoint(centerX, centerY);
            startPoint1.x += (outerRadius - radiusTopMiddleWidth) * MathHelper.cos(endAngle);
            startPoint1.y += (outerRadius - radiusTopMiddleWidth) * MathHelper.sin(endAngle);

            // The straight endAngle edge runs inward to a point radiusTopOuterWidth outside the
            // inner circle.
            var endPoint1 = GeometryFactory.buildPoint(centerX, centerY);
            endPoint1.x += (innerRadius + radiusTopOuterWidth) * MathHelper.cos(endAngle);
            endPoint1.y += (innerRadius + radiusTopOuterWidth) * MathHelper.sin(endAngle);

            // The sharp inner corner at endAngle is the control point of the first corner curve.
            var centerPoint1 = GeometryFactory.buildPoint(centerX, centerY);
            centerPoint1.x += innerRadius * MathHelper.cos(endAngle);
            centerPoint1.y += innerRadius * MathHelper.sin(endAngle);

            // The corner curve ends on the inner circle, at the angle offset by
            // radiusTopOuterHeight.
            var endPoint2 = GeometryFactory.buildPoint(centerX, centerY);
            endPoint2.x += innerRadius * MathHelper.cos(topOuterBottomHeight);
            endPoint2.y += innerRadius * MathHelper.sin(topOuterBottomHeight);

            pathCommands.AddRange(new IPathCommand[]{
                pathCommandBuilder._buildMoveToPathCommand(startPoint1.x, startPoint1.y),
                pathCommandBuilder._buildLineToPathCommand(endPoint1.x, endPoint1.y),
                pathCommandBuilder._buildQuadraticCurveToPathCommand(centerPoint1.x, centerPoint1.y, endPoint2.x, endPoint2.y)});

            // With innerRadius 0 the inner corner points all sit at the center, and no inner arc
            // is added, giving a pie-slice outline.
            if (innerRadius != 0)
            {
                // The inner edge runs back from near endAngle to near startAngle. Its sweep equals
                // radiusBottomOuterHeight / midRadius + radiusTopOuterHeight / midRadius -
                // sweepAngle, so for a positive sweepAngle it is negative and the flag is 1 unless
                // the two corner offsets together exceed the sweep.
                double innerSweepAngle = bottomOuterTopHeight - topOuterBottomHeight;
                var isCounterclockwise = innerSweepAngle < 0 ? 1 : 0;

                // Circular arc on the inner circle: both radii equal innerRadius, rotation 0,
                // centered on the donut center, starting where the previous corner curve ended.
                pathCommands.AddRange(new IPathCommand[]{
                    pathCommandBuilder._buildCanvasArcToPathCommand(
                    innerRadius,
                    innerRadius,
                    0,
                    centerX,
                    centerY,
                    topOuterBottomHeight,
                    innerSweepAngle,
                    isCounterclockwise)});
            }

            // Sharp inner corner at startAngle, used as the control point of the next corner
            // curve.
            var centerPoint2 = GeometryFactory.buildPoint(centerX, centerY);
            centerPoint2.x += innerRadius * MathHelper.cos(startAngle);
            centerPoint2.y += innerRadius * MathHelper.sin(startAngle);

            // The inner start corner curve ends radiusBottomOuterWidth outside the inner circle on
            // the startAngle edge.
            var endPoint3 = GeometryFactory.buildPoint(centerX, centerY);
            endPoint3.x += (innerRadius + radiusBottomOuterWidth) * MathHelper.cos(startAngle);
            endPoint3.y += (innerRadius + radiusBottomOuterWidth) * MathHelper.sin(startAngle);

            // The straight startAngle edge runs outward to radiusBottomInnerWidth short of the
            // outer circle.
            var startPoint2 = GeometryFactory.buildPoint(centerX, centerY);
            startPoint2.x += (outerRadius - radiusBottomInnerWidth) * MathHelper.cos(startAngle);
            startPoint2.y += (outerRadius - radiusBottomInnerWidth) * MathHelper.sin(startAngle);

            // The sharp outer corner at startAngle is the control point; the curve ends on the
            // outer circle at bottomInnerTopHeight.
            var centerPoint3 = GeometryFactory.buildPoint(centerX, centerY);
            centerPoint3.x += outerRadius * MathHelper.cos(startAngle);
            centerPoint3.y += outerRadius * MathHelper.sin(startAngle);

            var endPoint4 = GeometryFactory.buildPoint(centerX, centerY);
            endPoint4.x += outerRadius * MathHelper.cos(bottomInnerTopHeight);
            endPoint4.y += outerRadius * MathHelper.sin(bottomInnerTopHeight);

            // Inner start corner, straight start edge, then outer start corner; the pen ends on
            // the outer circle ready for the outer arc.
            pathCommands.AddRange(new IPathCommand[]{
                pathCommandBuilder._buildQuadraticCurveToPathCommand(centerPoint2.x, centerPoint2.y, endPoint3.x, endPoint3.y),
                pathCommandBuilder._buildLineToPathCommand(startPoint2.x, startPoint2.y),
                pathCommandBuilder._buildQuadraticCurveToPathCommand(centerPoint3.x, centerPoint3.y, endPoint4.x, endPoint4.y)});

            // Guarded like the inner arc, so a zero radius adds no arc.
            if (outerRadius != 0)
            {
                // The outer edge runs forward from bottomInnerTopHeight to topMiddleBottomHeight;
                // its sweep is sweepAngle minus both corner offsets and is negative only when
                // those offsets exceed the sweep, which sets the flag to 1.
                double outerSweepAngle = topMiddleBottomHeight - bottomInnerTopHeight;
                var isCounterclockwise = outerSweepAngle < 0 ? 1 : 0;

                pathCommands.AddRange(new IPathCommand[]{
                    pathCommandBuilder._buildCanvasArcToPathCommand(
                    outerRadius,
                    outerRadius,
                    0,
                    centerX,
                    centerY,
                    bottomInnerTopHeight,
                    outerSweepAngle,
                    isCounterclockwise)});
            }

            // The last corner curve uses the sharp outer corner at endAngle as control and returns
            // exactly to startPoint1 before the path is closed.
            var centerPoint4 = GeometryFactory.buildPoint(centerX, centerY);
            centerPoint4.x += outerRadius * MathHelper.cos(endAngle);
            centerPoint4.y += outerRadius * MathHelper.sin(endAngle);

            pathCommands.AddRange(new IPathCommand[]{
                pathCommandBuilder._buildQuadraticCurveToPathCommand(centerPoint4.x, centerPoint4.y, startPoint1.x, startPoint1.y),
                pathCommandBuilder._buildClosePathCommand()});

            return PathBuilder2._defaultPathBuilder._buildPath(pathCommands);
        }

        /// <summary>
        /// Build the rectangle shapes.
        /// </summary>
        /// <param name="rectangle">The rectangle descriptor to create the path commands.</param>
        /// <returns>The built path.</returns>
        public static IPath _buildRectangleShape(IRotatedRectShape rectangle)
        {
            // The top-left corner is found by subtracting half the size from the center. Only
            // center and size are read, so the path is axis-aligned. Example: center (50,20) and
            // size 40×10 give (30,15), (70,15), (70,25), (30,25).
            var startPointY = rectangle.center.y - rectangle.size.height / 2;
            var startPointX = rectangle.center.x - rectangle.size.width / 2;
            // These hold the width and height themselves and are used as offsets from the start
            // point, not as coordinates.
            var endPointX = rectangle.size.width;
            var endPointY = rectangle.size.height;

            List<IPathCommand> pathCommands = new List<IPathCommand>();
            IPathCommandBuilder pathCommandBuilder = PathCommandBuilder._defaultPathCommandBuilder;
            pathCommands.AddRange(new IPathCommand[] {
                pathCommandBuilder._buildMoveToPathCommand(startPointX, startPointY),
                pathCommandBuilder._buildLineToPathCommand(startPointX + endPointX, startPointY),
                pathCommandBuilder._buildLineToPathCommand(startPointX + endPointX, startPointY + endPointY),
                pathCommandBuilder._buildLineToPathCommand(startPointX, startPointY + endPointY),
                pathCommandBuilder._buildClosePathCommand() });
            return PathBuilder2._defaultPathBuilder._buildPath(pathCommands);
        }

        /// <summary>
        /// Build the line shapes.
        /// </summary>
        /// <param name="lines">The list of lines descriptor to create the path commands.</param>
        /// <returns>The built path.</returns>
        public static IPath _buildLineShapes(List<IPolylineShape2> lines)
        {
            IPathCommandBuilder pathCommandBuilder = PathCommandBuilder._defaultPathCommandBuilder;
            List<IPathCommand> pathCommands = new List<IPathCommand>();
            // Each polyline becomes its own subpath that starts with a move to its first point.
            foreach (IPolylineShape2 line in lines)
            {
                List<IPoint2> points = line.points;
                for (int index = 0; index < points.Count; index++)
                {
                    var point = ArrayExtensions.Get(points, index);
                    if (index == 0)
                    {
                        pathCommands.Add(pathCommandBuilder._buildMoveToPathCommand(point.x, point.y));
                    }
                    else
                    {
                        pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(point.x, point.y));
                    }
                }

                // Every non-empty polyline is closed, which joins its last point back to its
                // first; an empty polyline adds no commands.
                if (points.Count > 0)
                {
                    pathCommands.Add(pathCommandBuilder._buildClosePathCommand());
                }
            }

            return PathBuilder2._defaultPathBuilder._buildPath(pathCommands);
        }

        /// <summary>
        /// Build the polygon shape.
        /// </summary>
        /// <param name="polygon">The polygon descriptor to create the path commands.</param>
        /// <returns>The built path.</returns>
        public static IPath _buildPolygonShape(IPolygonShape polygon)
        {            
            var pathCommands = new List<IPathCommand>();
            var points = polygon.points;
            var pathCommandBuilder = PathCommandBuilder._defaultPathCommandBuilder;
            // Same scheme as one polyline in _buildLineShapes: a move to the first point, then
            // lines to the rest.
            for (var index = 0; index < points.Count; index++)
            {
                IPoint2 point = ArrayExtensions.Get(points, index);
                if (index == 0)
                {
                    pathCommands.Add(pathCommandBuilder._buildMoveToPathCommand(point.x, point.y));
                }
                else
                {
                    pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(point.x, point.y));
                }
            }

            // The close command is added only when at least one point exists, so an empty polygon
            // yields an empty command list.
            if (points.Count > 0)
            {
                pathCommands.Add(pathCommandBuilder._buildClosePathCommand());
            }
            
            return PathBuilder2._defaultPathBuilder._buildPath(pathCommands);
        }

        /// <summary>
        /// Build the arc shape.
        /// </summary>
        /// <param name="arc">The arc descriptor to create the path commands.</param>
        /// <returns>The built path.</returns>
        public static IPath _buildArcShape(IEllipseShape2 arc)
        {
            // Only equal radii are drawn through _buildArc with arc.xRadius as the single radius.
            // Unequal radii pass null to _buildPath, and the result is whatever that method makes
            // of a null list.
            if (arc.xRadius == arc.yRadius)
            {
                return PathBuilder2._defaultPathBuilder._buildArc(
                    arc.center.x,
                    arc.center.y,
                    arc.xRadius,
                    arc.startAngle,
                    arc.sweepAngle);
            }
            else
            {
                return PathBuilder2._defaultPathBuilder._buildPath(null);
            }
        }

        /// <summary>
        /// Create coordinates array from the paths info.
        /// </summary>
        /// <param name="path">The path to create coordinates.</param>
        /// <param name="lerpSize">The length from lerp starting point to lerp ending point.</param>
        /// <param name="lengthMap">The length map for each command.</param>
        /// <returns>The created pts.</returns>
        public static IPointData _createPtsFromPath(IPath path, int lerpSize, BucketDictionary<PathCommandType, double> lengthMap)
        {
            // Samples are appended in command order; index k of xAxisValues pairs with index k of
            // yAxisValues.
            var xAxisValues = new List<double>();
            var yAxisValues = new List<double>();

            var commands = path.commands;
            // deltaList is read at the same index as its command below, so it must hold one entry
            // per command.
            var deltaList = _getCommandLengths(commands, lerpSize, lengthMap);

            // startX/startY track the current pen position; endX/endY keep the start of the
            // current subpath so a close can return to it.
            var startX = 0d;
            var startY = 0d;
            var endX = 0d;
            var endY = 0d;
            for (var i = 0; i < commands.Count; i += 1)
            {
                var command = ArrayExtensions.Get(commands, i);
                var delta = ArrayExtensions.Get(deltaList, i);
                // A move sets both the pen and the subpath start and emits no samples.
                if (command is IMoveToPathCommand)
                {
                    var moveToPathCommand = command as IMoveToPathCommand;
                    var x = moveToPathCommand.x;
                    var y = moveToPathCommand.y;
                    endX = startX = x;
                    endY = y;
                    startY = y;
                }
                else if (command is ILinePathCommand)
                {
                    var lineToPathCommand = command as ILinePathCommand;
                    var x = lineToPathCommand.x;
                    var y = lineToPathCommand.y;
                    // Each axis is interpolated on its own from the pen position to the target,
                    // with delta as the sample count handed to _lerpBy.
                    var xAxisLerp = new LerpRange(startX, x);
                    var yAxisLerp = new LerpRange(startY, y);
                    xAxisValues.AddRange(ArrayExtensions.toArray(BezierMath._lerpBy(xAxisLerp, delta)));
                    yAxisValues.AddRange(ArrayExtensions.toArray(BezierMath._lerpBy(yAxisLerp, delta)));
                    startX = x;
                    startY = y;
                }
                else if (command is ICubicCurvePathCommand)
                {
                    var bezierCurveToPathCommand = command as ICubicCurvePathCommand;
                    var cp1x = bezierCurveToPathCommand.cpx1;
                    var cp1y = bezierCurveToPathCommand.cpy1;
                    var cp2x = bezierCurveToPathCommand.cpx2;
                    var cp2y = bezierCurveToPathCommand.cpy2;
                    var curveEndX = bezierCurveToPathCommand.x;
                    var curveEndY = bezierCurveToPathCommand.y;

                    // A cubic curve is sampled per axis from the pen position through both control
                    // points to its end point.
                    var xAxisLerp = new CubicBezier(startX, cp1x, cp2x, curveEndX);
                    var yAxisLerp = new CubicBezier(startY, cp1y, cp2y, curveEndY);
                    xAxisValues.AddRange(ArrayExtensions.toArray(BezierMath._lerpBy(xAxisLerp, delta)));
                    yAxisValues.AddRange(ArrayExtensions.toArray(BezierMath._lerpBy(yAxisLerp, delta)));
                    startX = curveEndX;
                    startY = curveEndY;
                }
                else if (command is IQuadraticCurvePathCommand)
                {
                    var quadraticCurveToPathCommand = command as IQuadraticCurvePathCommand;
                    var cpx = quadraticCurveToPathCommand.cpx;
                    var cpy = quadraticCurveToPathCommand.cpy;
                    var curveEndX = quadraticCurveToPathCommand.x;
                    var curveEndY = quadraticCurveToPathCommand.y;
                    // A quadratic curve is sampled per axis from the pen position through its
                    // single control point.
                    var xAxisLerp = new BezierCurveSegment(startX, cpx, curveEndX);
                    var yAxisLerp = new BezierCurveSegment(startY, cpy, curveEndY);
                    xAxisValues.AddRange(ArrayExtensions.toArray(BezierMath._lerpBy(xAxisLerp, delta)));
                    yAxisValues.AddRange(ArrayExtensions.toArray(BezierMath._lerpBy(yAxisLerp, delta)));
                    startX = curveEndX;
                    startY = curveEndY;
                }
                else if (command is IArcPathCommandBase)
                {
                    // Every arc form is first converted to canvas form using the current pen
                    // position, so the center, radii and angles are available whatever form the
                    // command was written in.
                    var canvasArcToPathCommand = PathCommandUtil._toCanvasArcPathCommand(command as IArcPathCommandBase, startX, startY);
                    var cx = canvasArcToPathCommand.cx;
                    var cy = canvasArcToPathCommand.cy;
                    var rx = canvasArcToPathCommand.rx;
                    var ry = canvasArcToPathCommand.ry;
                    var counterclockwise = canvasArcToPathCommand.counterclockwise;
                    var startAngle = canvasArcToPathCommand.startAngle;
                    var sweepAngle = canvasArcToPathCommand.sweepAngle;
                    var endAngle = startAngle + sweepAngle;
                    // Despite their names, subCommandDelta receives the x coordinates and lengths
                    // the y coordinates of the arc samples.
                    var subCommandDelta = new List<double>();
                    var lengths = new List<double>();

                    _createCanvasArcPathCoordinates(delta, subCommandDelta, lengths, cx, cy, rx, ry, startAngle, endAngle, counterclockwise);
                    xAxisValues = ArrayExtensions.concat(xAxisValues, subCommandDelta);
                    yAxisValues = ArrayExtensions.concat(yAxisValues, lengths);
                    // The pen moves to the arc command's own end point, not to the last sample.
                    startX = PathCommandUtil._getCommandEndPointXCoordinate(command);
                    startY = PathCommandUtil._getCommandEndPointYCoordinate(command);
                }
                else if (command is ClosePathCommand)
                {
                    // A close only moves the pen back to the subpath start; the closing segment
                    // itself gets no samples.
                    startX = endX;
                    startY = endY;
                }
            }

            return new PathData(xAxisValues, yAxisValues);
        }

        /// <summary>
        /// Weighs the commands, then hands the weights and the total lerpSize to
        /// BezierMath._getAppropriateLerpSizes; its per-command results become the sample counts in
        /// _createPtsFromPath.
        /// </summary>
        private static List<double> _getCommandLengths(List<IPathCommand> commands, int lerpSize, BucketDictionary<PathCommandType, double> lengthMap)
        {
            var steps = _buildStepsSortedByLengthOfCommands(commands, lengthMap);
            return BezierMath._getAppropriateLerpSizes(lerpSize, steps);
        }

        /// <summary>
        /// Builds the steps weighted by the lengths of the commands.
        /// </summary>
        /// <param name="commands">The path commands.</param>
        /// <param name="lengthMap">The command lengths indexed by command type.</param>
        /// <returns>The array of step.</returns>
        private static List<double> _buildStepsSortedByLengthOfCommands(List<IPathCommand> commands, BucketDictionary<PathCommandType, double> lengthMap)
        {
            // The list follows command order and is not reordered; moves and closes get zero
            // weight.
            var step = new List<double>();
            var commandsCount = commands.Count;
            var startXPoint = 0d;
            var startYPoint = 0d;
            var endXPoint = 0d;
            var endYPoint = 0d;
            for (var i = 0; i < commandsCount; i += 1)
            {
                var command = ArrayExtensions.Get(commands, i);
                // The lengthMap value for the command type multiplies every weight, so command
                // types can be weighed differently.
                var lengthPerPixel = lengthMap._get(command.type);
                if (command is IMoveToPathCommand)
                {
                    var moveToPathCommand = command as IMoveToPathCommand;
                    var x = moveToPathCommand.x;
                    var y = moveToPathCommand.y;
                    // A move sets the pen and the subpath start and adds a zero weight.
                    step.Add(0d);
                    endXPoint = startXPoint = x;
                    endYPoint = startYPoint = y;
                }
                else if (command is ILinePathCommand)
                {
                    var lineToPathCommand = command as ILinePathCommand;
                    var x = lineToPathCommand.x;
                    var y = lineToPathCommand.y;
                    // The weight is the squared straight-line distance from the pen to the end
                    // point, with no square root. Example: a line from (0,0) to (3,4) gives 25,
                    // and with a lengthPerPixel of 2 a weight of 50.
                    var directionX = MathHelper.pow(x - startXPoint, 2) + MathHelper.pow(y - startYPoint, 2);
                    step.Add(directionX * lengthPerPixel);
                    startXPoint = x;
                    startYPoint = y;
                }
                else if (command is ICubicCurvePathCommand)
                {
                    // For curves only the end point counts, so the control points do not change
                    // the weight.
                    var bezierCurveToPathCommand = command as ICubicCurvePathCommand;
                    var x = bezierCurveToPathCommand.x;
                    var y = bezierCurveToPathCommand.y;

                    var directionX = MathHelper.pow(x - startXPoint, 2) + MathHelper.pow(y - startYPoint, 2);
                    step.Add(directionX * lengthPerPixel);
                    startXPoint = x;
                    startYPoint = y;
                }
                else if (command is IQuadraticCurvePathCommand)
                {
                    var quadraticCurveToPathCommand = command as IQuadraticCurvePathCommand;
                    var x = quadraticCurveToPathCommand.x;
                    var y = quadraticCurveToPathCommand.y;

                    var directionX = MathHelper.pow(x - startXPoint, 2) + MathHelper.pow(y - startYPoint, 2);
                    step.Add(directionX * lengthPerPixel);
                    startXPoint = x;
                    startYPoint = y;
                }
                else if (command is ISvgArcPathCommand)
                {
                    // An SVG arc is weighed by its chord from the pen to its end point, like a
                    // line.
                    var svgArcToPathCommand = command as ISvgArcPathCommand;
                    var x = svgArcToPathCommand.x;
                    var y = svgArcToPathCommand.y;

                    var directionX = MathHelper.pow(x - startXPoint, 2) + MathHelper.pow(y - startYPoint, 2);
                    step.Add(directionX * lengthPerPixel);
                    startXPoint = x;
                    startYPoint = y;
                }
                else if (command is ICanvasArcPathCommand)
                {
                    // A canvas arc has no explicit end point, so it is computed from the center,
                    // radii and startAngle + sweepAngle, and the pen moves there.
                    var canvasArcToPathCommand = command as ICanvasArcPathCommand;
                    var cx = canvasArcToPathCommand.cx;
                    var cy = canvasArcToPathCommand.cy;
                    var rx = canvasArcToPathCommand.rx;
                    var ry = canvasArcToPathCommand.ry;
                    var endAngle = canvasArcToPathCommand.startAngle + canvasArcToPathCommand.sweepAngle;
                    var endX = cx + rx * MathHelper.cos(endAngle);
                    var endY = cy + ry * MathHelper.sin(endAngle);
                    var directionX = MathHelper.pow(endX - startXPoint, 2) + MathHelper.pow(endY - startYPoint, 2);
                    step.Add(directionX * lengthPerPixel);
                    startXPoint = endX;
                    startYPoint = endY;
                }
                else if (command is ClosePathCommand)
                {
                    // A close adds a zero weight and returns the pen to the subpath start saved by
                    // the last move.
                    step.Add(0d);
                    startXPoint = endXPoint;
                    startYPoint = endYPoint;
                }
            }

            return step;
        }

        /// <summary>
        /// Create coordinate information in arc path command.
        /// </summary>
        /// <param name="lerpSize">The lerp size lerping from start to end.</param>
        /// <param name="lengths">The coordinates created on the y Axis.</param>
        /// <param name="subCommandDelta">The coordinates created on the x Axis.</param>
        /// <param name="centerX">The center point x on arc ellipse.</param>
        /// <param name="centerY">The center point y on arc ellipse.</param>
        /// <param name="rx">The horizontal radius.</param>
        /// <param name="ry">The vertical radius.</param>
        /// <param name="startAngle">The start angle.</param>
        /// <param name="endAngle">The end angle.</param>
        /// <param name="counterclockwise">The check value for counter clockwise.</param>
        private static void _createCanvasArcPathCoordinates(
            double lerpSize,
            List<double> subCommandDelta,
            List<double> lengths,
            double centerX,
            double centerY,
            double rx,
            double ry,
            double startAngle,
            double endAngle,
            double counterclockwise)
        {
            // A sample count below 1 adds nothing, not even the arc end point.
            if (lerpSize < 1)
            {
                return;
            }

            // One sample is reserved for the exact end point appended after the loop.
            lerpSize -= 1;
            // When counterclockwise is nonzero the walk runs from endAngle to startAngle; the loop
            // then yields samples only if endAngle is below startAngle, which holds for the
            // negative sweeps the donut builder marks with 1.
            var start = counterclockwise == 0 ? startAngle : endAngle;
            var end = counterclockwise == 0 ? endAngle : startAngle;
            // Dividing by lerpSize / 2 gives about half the remaining count as loop samples.
            // Example: lerpSize 9 becomes 8, delta is a quarter of the range, and samples at the
            // start plus one, two and three quarters are followed by the end point, giving 5
            // points. With lerpSize 1 the divisor is 0, so for a nonzero range delta is infinite
            // and the loop emits only the start sample.
            var delta = MathHelper.abs(end - start) / (lerpSize / 2);
            if (delta != 0)
            {
                // When delta is too small to change start in floating point, the loop could never
                // advance, so delta is raised ninefold until it does.
                while (start + delta == start)
                {
                    delta *= 9;
                }
            }

            // Stops a sample that lands within 1e-4 of the end because of rounding, so the end
            // point is not added twice.
            var epsilon = 1e-4;
            for (var t = start; t < end; t += delta)
            {
                if (MathHelper.abs(t - end) < epsilon)
                {
                    break;
                }

                var tx = centerX + rx * MathHelper.cos(t);
                var ty = centerY + ry * MathHelper.sin(t);
                subCommandDelta.Add(tx);
                lengths.Add(ty);
            }

            // The exact end point is always appended, so a positive sample count yields at least
            // one point.
            var cxOnArc = centerX + rx * MathHelper.cos(end);
            var cyOnArc = centerY + ry * MathHelper.sin(end);

            subCommandDelta.Add(cxOnArc);
            lengths.Add(cyOnArc);

            // For a counterclockwise arc the samples were produced from the arc's end back toward
            // its start, so both lists are reversed to run from startAngle to endAngle.
            if (counterclockwise == 1 && subCommandDelta.Count > 1 && lengths.Count > 1)
            {
                ArrayExtensions.reverse(subCommandDelta);
                ArrayExtensions.reverse(lengths);
            }
        }
    }
}
