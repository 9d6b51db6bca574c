/*
 * Builds chart legend marker shapes as paths: rectangles and donut segments with optional
 * CSS-style corner radii, and funnel outlines, plus "ring" variants that put two outlines into one
 * path. Each shape method collects move, line, quadratic-curve, canvas-arc and close commands from
 * the default PathCommandBuilder and hands the list to the default PathBuilder2. The rectangle and
 * donut ring methods build two shapes with the same radius options, serialize each to an
 * expression string, concatenate them and parse the result back, giving one path with two closed
 * subpaths. Corner radii go through BorderRadiusHelper in two steps: one shared
 * percentage-to-pixel ratio is computed from the shape's two extents, then each corner's
 * horizontal and vertical value is converted against the matching extent with that ratio.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Utils for Path
    /// </summary>
    internal class RadiusPathBuilder
    {
        /// <summary>
        /// Build rectangle ring with border radius
        /// </summary>
        /// <param name="refRectangle">Reference rectangle</param>
        /// <param name="rectangle">Rectangle</param>
        /// <param name="borderRadius">Border radius</param>
        public static IPath _buildRectangleRingWithBorderRadius(IRectangle refRectangle, IRectangle rectangle, IBorderRadius borderRadius)
        {
            // Both rectangles get the same borderRadius, so each converts it against its own width
            // and height; a smaller rectangle can end up with different pixel radii than the
            // larger one.
            IPath rectanglePath = _buildRectangleWithBorderRadius(rectangle.left, rectangle.top, rectangle.width, rectangle.height, borderRadius);
            IPath refRectanglePath = _buildRectangleWithBorderRadius(refRectangle.left, refRectangle.top, refRectangle.width, refRectangle.height, borderRadius);
            // The strings are joined with no separator; this works only because every path built
            // here begins with its own move command, so the second outline starts a new subpath.
            var rectangleExpression = PathCommandUtil._getPathExpression(rectanglePath, false);
            var refRectangleExpression = PathCommandUtil._getPathExpression(refRectanglePath, false);
            // Parsing the joined expression yields a single path whose first subpath is the
            // rectangle and whose second is the reference rectangle.
            return PathBuilder2._defaultPathBuilder._buildPathFromExpression($"{rectangleExpression}{refRectangleExpression}");
        }

        /// <summary>
        /// Build rectangle with border radius
        /// </summary>
        public static IPath _buildRectangleWithBorderRadius(double x, double y, double width, double height, IBorderRadius borderRadius)
        {
            var pathCommands = new List<IPathCommand>();
            var pathCommandBuilder = PathCommandBuilder._defaultPathCommandBuilder;

            // && binds tighter than ||, so square corners are drawn when borderRadius is null or
            // when both the horizontal and vertical option sets are empty; if either set holds a
            // value the rounded branch runs.
            if (borderRadius == null || StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.horizontalRadius) && StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.verticalRadius))
            {
                // Square corners: start at the top-left, visit top-right, bottom-right and
                // bottom-left, and let the close command draw the left edge back to the start.
                pathCommands.Add(pathCommandBuilder._buildMoveToPathCommand(x, y));
                pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(x + width, y)); // topRight
                pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(x + width, y + height)); // bottomRight
                pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(x, y + height)); // bottomLeft
                pathCommands.Add(pathCommandBuilder._buildClosePathCommand());
            }
            else
            {
                // One ratio is computed for the whole shape from the radius options and the box
                // size, and it is shared by all eight corner conversions below.
                double ratioOfConvertPercentageToPixel = BorderRadiusHelper._ratioOfConvertPercentageToPixel(borderRadius, width, height);
                // A missing horizontal or vertical set yields null options for that whole axis,
                // and those nulls are passed on to _getCssPixelValueWithRatio as they are.
                ValueOption topLeftHorizontal = borderRadius.horizontalRadius?.topLeft;
                ValueOption topRightHorizontal = borderRadius.horizontalRadius?.topRight;
                ValueOption bottomLeftHorizontal = borderRadius.horizontalRadius?.bottomLeft;
                ValueOption bottomRightHorizontal = borderRadius.horizontalRadius?.bottomRight;
                ValueOption topLeftVertical = borderRadius.verticalRadius?.topLeft;
                ValueOption topRightVertical = borderRadius.verticalRadius?.topRight;
                ValueOption bottomLeftVertical = borderRadius.verticalRadius?.bottomLeft;
                ValueOption bottomRightVertical = borderRadius.verticalRadius?.bottomRight;
                // Horizontal radii are resolved against width and vertical radii against height.
                // For example, with x=0, y=0 and a resolved topLeftX=10, the path starts at
                // (10,0), and the final top-left curve ends back on that same point.
                var topLeftX = BorderRadiusHelper._getCssPixelValueWithRatio(topLeftHorizontal, width, ratioOfConvertPercentageToPixel);
                var topLeftY = BorderRadiusHelper._getCssPixelValueWithRatio(topLeftVertical, height, ratioOfConvertPercentageToPixel);
                var topRightX = BorderRadiusHelper._getCssPixelValueWithRatio(topRightHorizontal, width, ratioOfConvertPercentageToPixel);
                var topRightY = BorderRadiusHelper._getCssPixelValueWithRatio(topRightVertical, height, ratioOfConvertPercentageToPixel);
                var bottomRightX = BorderRadiusHelper._getCssPixelValueWithRatio(bottomRightHorizontal, width, ratioOfConvertPercentageToPixel);
                var bottomRightY = BorderRadiusHelper._getCssPixelValueWithRatio(bottomRightVertical, height, ratioOfConvertPercentageToPixel);
                var bottomLeftX = BorderRadiusHelper._getCssPixelValueWithRatio(bottomLeftHorizontal, width, ratioOfConvertPercentageToPixel);
                var bottomLeftY = BorderRadiusHelper._getCssPixelValueWithRatio(bottomLeftVertical, height, ratioOfConvertPercentageToPixel);
                //top edge
                pathCommands.Add(pathCommandBuilder._buildMoveToPathCommand(x + topLeftX, y));
                // The top edge stops topRightX short of the right side so the corner curve can
                // take over.
                pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(x + width - topRightX, y));
                //top right corner
                pathCommands.Add(pathCommandBuilder._buildQuadraticCurveToPathCommand(x + width, y, x + width, y + topRightY));
                // The previous curve uses the sharp corner (x+width, y) as its control point and
                // ends topRightY down the right edge, so each rounded corner is a quadratic curve
                // spanning topRightX by topRightY.
                pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(x + width, y + height - bottomRightY));
                //bottom right corner
                pathCommands.Add(pathCommandBuilder._buildQuadraticCurveToPathCommand(x + width, y + height, x + width - bottomRightX, y + height));
                // The bottom edge runs right to left, from the end of the bottom-right curve to
                // bottomLeftX from the left side.
                pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(x + bottomLeftX, y + height));
                //bottom left corner
                pathCommands.Add(pathCommandBuilder._buildQuadraticCurveToPathCommand(x, y + height, x, y + height - bottomLeftY));
                // The left edge rises to topLeftY below the top, and the following curve returns
                // exactly to the starting point before the path is closed.
                pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(x, y + topLeftY));
                //top left corner
                pathCommands.Add(pathCommandBuilder._buildQuadraticCurveToPathCommand(x, y, x + topLeftX, y));
                //Close path
                pathCommands.Add(pathCommandBuilder._buildClosePathCommand());
            }

            return PathBuilder2._defaultPathBuilder._buildPath(pathCommands);
        }

        /// <summary>
        /// Build donut segment ring with border radius
        /// </summary>
        public static IPath _buildDonutSegmentRingWithBorderRadius(double x, double y, double outerRadius, double innerRadius, double refOuterRadius, double refInnerRadius, double start, double sweep, IBorderRadius borderRadius)
        {
            // Outer segment first, reference segment second, with the same centre, angles and
            // radius options, so the two outlines share their angular span.
            IPath segmentPath = _buildDonutSegmentWithBorderRadius(x, y, outerRadius, innerRadius, start, sweep, borderRadius);
            IPath refSegmentPath = _buildDonutSegmentWithBorderRadius(x, y, refOuterRadius, refInnerRadius, start, sweep, borderRadius);
            var segmentExpression = PathCommandUtil._getPathExpression(segmentPath, false);
            var refSegmentExpression = PathCommandUtil._getPathExpression(refSegmentPath, false);

            // Same joining as the rectangle ring: one path whose two subpaths are the segment and
            // the reference segment.
            return PathBuilder2._defaultPathBuilder._buildPathFromExpression($"{segmentExpression}{refSegmentExpression}");
        }

        /// <summary>
        /// Build donut segment with border radius
        /// </summary>
        public static IPath _buildDonutSegmentWithBorderRadius(double x, double y, double outerRadius, double innerRadius, double start, double sweep, IBorderRadius borderRadius)
        {
            var pathCommands = new List<IPathCommand>();
            var pathCommandBuilder = PathCommandBuilder._defaultPathCommandBuilder;

            // Same emptiness test as the rectangle: a null borderRadius, or empty horizontal and
            // vertical sets, gives sharp corners.
            if (borderRadius == null || StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.horizontalRadius) && StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.verticalRadius))
            {
                // Angles are in radians (they feed Math.Cos and Math.Sin), and the segment spans
                // from start to start + sweep.
                double endRadians = start + sweep;

                // Commands to create donut segment path
                IPoint2 endInnerVertex = GeometryFactory.buildPoint(x, y);
                // The path starts on the inner circle at the end angle and first draws the radial
                // edge outward along that angle.
                endInnerVertex.x += innerRadius * Math.Cos(endRadians);
                endInnerVertex.y += innerRadius * Math.Sin(endRadians);
                pathCommands.Add(pathCommandBuilder._buildMoveToPathCommand(endInnerVertex.x, endInnerVertex.y));

                IPoint2 endOuterVertex = GeometryFactory.buildPoint(x, y);
                endOuterVertex.x += outerRadius * Math.Cos(endRadians);
                endOuterVertex.y += outerRadius * Math.Sin(endRadians);
                pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(endOuterVertex.x, endOuterVertex.y));

                // With outerRadius 0 no arc is emitted, and the next line goes straight on to the
                // inner start point.
                if (outerRadius != 0)
                {
                    // diffRadians is -sweep, so the outer arc runs from the end angle back to
                    // start. For example, start=0 and sweep=π/2 give diffRadians=-π/2 and a
                    // counter-clockwise flag of 1.
                    double diffRadians = start - endRadians;
                    int outerCounterClockwise = diffRadians < 0 ? 1 : 0;
                    pathCommands.Add(pathCommandBuilder._buildCanvasArcToPathCommand(outerRadius, outerRadius, 0, x, y, endRadians, diffRadians, outerCounterClockwise));
                }

                IPoint2 startInnerVertex = GeometryFactory.buildPoint(x, y);
                startInnerVertex.x += innerRadius * Math.Cos(start);
                startInnerVertex.y += innerRadius * Math.Sin(start);
                // This is the radial edge along the start angle, running inward to the inner
                // circle.
                pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(startInnerVertex.x, startInnerVertex.y));

                // With innerRadius 0 the inner vertices fall on the centre and the arc is skipped,
                // so the shape becomes a pie wedge.
                if (innerRadius != 0)
                {
                    // The inner arc runs forward by +sweep from start to the end angle, returning
                    // to the first vertex; for a positive sweep the flag is 0, the opposite of the
                    // outer arc.
                    double diffRadians = endRadians - start;
                    int innerCounterClockwise = diffRadians < 0 ? 1 : 0;
                    pathCommands.Add(pathCommandBuilder._buildCanvasArcToPathCommand(innerRadius, innerRadius, 0, x, y, start, diffRadians, innerCounterClockwise));
                }

                pathCommands.Add(pathCommandBuilder._buildClosePathCommand());
            }
            else
            {
                // arcRadius is the sum of both radii scaled by a stored factor. arcLength is the
                // arc length on that circle, and thickness is the radial depth; these two play the
                // roles of height and width for corner radii.
                double arcRadius = (outerRadius + innerRadius) * EmbeddedArrays.GetDouble(27);
                double arcLength = arcRadius * sweep;
                double thickness = outerRadius - innerRadius;
                // The ratio is computed from thickness and arcLength in the same way the rectangle
                // uses width and height.
                double ratioOfConvertPercentageToPixel = BorderRadiusHelper._ratioOfConvertPercentageToPixel(borderRadius, thickness, arcLength);
                ValueOption topLeftHorizontal = borderRadius.horizontalRadius?.topLeft;
                ValueOption topRightHorizontal = borderRadius.horizontalRadius?.topRight;
                ValueOption bottomLeftHorizontal = borderRadius.horizontalRadius?.bottomLeft;
                ValueOption bottomRightHorizontal = borderRadius.horizontalRadius?.bottomRight;
                ValueOption topLeftVertical = borderRadius.verticalRadius?.topLeft;
                ValueOption topRightVertical = borderRadius.verticalRadius?.topRight;
                ValueOption bottomLeftVertical = borderRadius.verticalRadius?.bottomLeft;
                ValueOption bottomRightVertical = borderRadius.verticalRadius?.bottomRight;
                // X radii are measured radially against thickness, and Y radii along the arc
                // against arcLength.
                var topLeftX = BorderRadiusHelper._getCssPixelValueWithRatio(topLeftHorizontal, thickness, ratioOfConvertPercentageToPixel);
                var topLeftY = BorderRadiusHelper._getCssPixelValueWithRatio(topLeftVertical, arcLength, ratioOfConvertPercentageToPixel);
                var topRightX = BorderRadiusHelper._getCssPixelValueWithRatio(topRightHorizontal, thickness, ratioOfConvertPercentageToPixel);
                var topRightY = BorderRadiusHelper._getCssPixelValueWithRatio(topRightVertical, arcLength, ratioOfConvertPercentageToPixel);
                var bottomRightX = BorderRadiusHelper._getCssPixelValueWithRatio(bottomRightHorizontal, thickness, ratioOfConvertPercentageToPixel);
                var bottomRightY = BorderRadiusHelper._getCssPixelValueWithRatio(bottomRightVertical, arcLength, ratioOfConvertPercentageToPixel);
                var bottomLeftX = BorderRadiusHelper._getCssPixelValueWithRatio(bottomLeftHorizontal, thickness, ratioOfConvertPercentageToPixel);
                var bottomLeftY = BorderRadiusHelper._getCssPixelValueWithRatio(bottomLeftVertical, arcLength, ratioOfConvertPercentageToPixel);
                double endRadians = start + sweep;
                // Corner arc lengths are turned into angles by dividing by arcRadius. "Top"
                // corners sit near the end angle and "bottom" corners near start. Since
                // arcLength/arcRadius equals sweep, topLeftRadians equals end minus
                // topLeftY/arcRadius. For example, with start=0, sweep=1, arcRadius=50 and
                // topLeftY=bottomLeftY=10, the angles are 0.8 and 0.2.
                double topLeftRadians = start + (arcLength - topLeftY) / arcRadius;
                double topRightRadians = start + (arcLength - topRightY) / arcRadius;
                double bottomLeftRadians = start + bottomLeftY / arcRadius;
                double bottomRightRadians = start + bottomRightY / arcRadius;
                // Commands to create donut segment path
                IPoint2 topLeftVertex = GeometryFactory.buildPoint(x, y);
                // The first vertex lies on the end-angle radial edge, topLeftX in from the outer
                // circle.
                topLeftVertex.x += (outerRadius - topLeftX) * Math.Cos(endRadians);
                topLeftVertex.y += (outerRadius - topLeftX) * Math.Sin(endRadians);
                pathCommands.Add(pathCommandBuilder._buildMoveToPathCommand(topLeftVertex.x, topLeftVertex.y));
                IPoint2 topRightVertex = GeometryFactory.buildPoint(x, y);
                // The end-angle edge runs inward to topRightX outside the inner circle.
                topRightVertex.x += (innerRadius + topRightX) * Math.Cos(endRadians);
                topRightVertex.y += (innerRadius + topRightX) * Math.Sin(endRadians);
                pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(topRightVertex.x, topRightVertex.y));
                // The sharp inner corner at the end angle is the control point; the curve ends on
                // the inner circle at topRightRadians.
                IPoint2 topRightCorner = GeometryFactory.buildPoint(x, y);
                topRightCorner.x += innerRadius * Math.Cos(endRadians);
                topRightCorner.y += innerRadius * Math.Sin(endRadians);
                IPoint2 topRightEnd = GeometryFactory.buildPoint(x, y);
                topRightEnd.x += innerRadius * Math.Cos(topRightRadians);
                topRightEnd.y += innerRadius * Math.Sin(topRightRadians);
                pathCommands.Add(pathCommandBuilder._buildQuadraticCurveToPathCommand(topRightCorner.x, topRightCorner.y, topRightEnd.x, topRightEnd.y));
                double cornerRadiusInner = innerRadius;
                if (cornerRadiusInner != 0)
                {
                    // The inner arc runs from topRightRadians back to bottomRightRadians. With the
                    // numbers above (0.8 to 0.2) diff is -0.6 and the flag is 1.
                    var diffOfCornerRadians = bottomRightRadians - topRightRadians;
                    var innerCounterClockwise = diffOfCornerRadians < 0 ? 1 : 0;
                    pathCommands.Add(pathCommandBuilder._buildCanvasArcToPathCommand(cornerRadiusInner, cornerRadiusInner, 0, x, y, topRightRadians, diffOfCornerRadians, innerCounterClockwise));
                }

                // The curve uses the sharp inner corner at the start angle as its control point
                // and ends bottomRightX outward along the start edge.
                IPoint2 bottomRightCorner = GeometryFactory.buildPoint(x, y);
                bottomRightCorner.x += innerRadius * Math.Cos(start);
                bottomRightCorner.y += innerRadius * Math.Sin(start);
                IPoint2 bottomRightEnd = GeometryFactory.buildPoint(x, y);
                bottomRightEnd.x += (innerRadius + bottomRightX) * Math.Cos(start);
                bottomRightEnd.y += (innerRadius + bottomRightX) * Math.Sin(start);
                pathCommands.Add(pathCommandBuilder._buildQuadraticCurveToPathCommand(bottomRightCorner.x, bottomRightCorner.y, bottomRightEnd.x, bottomRightEnd.y));
                // The start-angle edge runs outward to bottomLeftX short of the outer circle.
                IPoint2 bottomLeftVertex = GeometryFactory.buildPoint(x, y);
                bottomLeftVertex.x += (outerRadius - bottomLeftX) * Math.Cos(start);
                bottomLeftVertex.y += (outerRadius - bottomLeftX) * Math.Sin(start);
                pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(bottomLeftVertex.x, bottomLeftVertex.y));
                // The curve uses the sharp outer corner at start as its control point and ends on
                // the outer circle at bottomLeftRadians.
                IPoint2 bottomLeftCorner = GeometryFactory.buildPoint(x, y);
                bottomLeftCorner.x += outerRadius * Math.Cos(start);
                bottomLeftCorner.y += outerRadius * Math.Sin(start);
                IPoint2 bottomLeftEnd = GeometryFactory.buildPoint(x, y);
                bottomLeftEnd.x += outerRadius * Math.Cos(bottomLeftRadians);
                bottomLeftEnd.y += outerRadius * Math.Sin(bottomLeftRadians);
                pathCommands.Add(pathCommandBuilder._buildQuadraticCurveToPathCommand(bottomLeftCorner.x, bottomLeftCorner.y, bottomLeftEnd.x, bottomLeftEnd.y));
                double cornerRadiusOuter = outerRadius;
                if (cornerRadiusOuter != 0)
                {
                    // The outer arc runs forward from bottomLeftRadians to topLeftRadians; a
                    // positive diff gives a flag of 0.
                    var diffOfCornerRadians = topLeftRadians - bottomLeftRadians;
                    var outerCounterClockwise = diffOfCornerRadians < 0 ? 1 : 0;
                    pathCommands.Add(pathCommandBuilder._buildCanvasArcToPathCommand(cornerRadiusOuter, cornerRadiusOuter, 0, x, y, bottomLeftRadians, diffOfCornerRadians, outerCounterClockwise));
                }

                // The last corner curve uses the sharp outer corner at the end angle and ends on
                // the first vertex, so the close command draws no visible edge.
                IPoint2 topLeftCorner = GeometryFactory.buildPoint(x, y);
                topLeftCorner.x += outerRadius * Math.Cos(endRadians);
                topLeftCorner.y += outerRadius * Math.Sin(endRadians);
                pathCommands.Add(pathCommandBuilder._buildQuadraticCurveToPathCommand(topLeftCorner.x, topLeftCorner.y, topLeftVertex.x, topLeftVertex.y));
                pathCommands.Add(pathCommandBuilder._buildClosePathCommand());
            }
            return PathBuilder2._defaultPathBuilder._buildPath(pathCommands);
        }

        /// <summary>
        /// Build funnel ring
        /// </summary>
        public static IPath _buildFunnelRingWithBorderRadius(FunnelShape2 points, FunnelShape2 refPoints)
        {
            // Takes no radius options and builds both outlines directly as commands rather than
            // through expression strings; the reference outline comes first here, unlike the other
            // ring methods.
            var pathCommands = new List<IPathCommand>();
            var pathCommandBuilder = PathCommandBuilder._defaultPathCommandBuilder;

            // The six-vertex outline goes across the top, down the right side through the neck to
            // the bottom, across, and back up the left side. The explicit line back to leftTop
            // makes the closing segment zero-length.
            pathCommands.Add(pathCommandBuilder._buildMoveToPathCommand(refPoints.leftTop.x, refPoints.leftTop.y));
            pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(refPoints.rightTop.x, refPoints.rightTop.y));
            pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(refPoints.rightNeck.x, refPoints.rightNeck.y));
            pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(refPoints.rightBottom.x, refPoints.rightBottom.y));
            pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(refPoints.leftBottom.x, refPoints.leftBottom.y));
            pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(refPoints.leftNeck.x, refPoints.leftNeck.y));
            pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(refPoints.leftTop.x, refPoints.leftTop.y));
            pathCommands.Add(pathCommandBuilder._buildClosePathCommand());

            // The second outline uses the same vertex order with the points shape, so both
            // subpaths wind in the same direction.
            pathCommands.Add(pathCommandBuilder._buildMoveToPathCommand(points.leftTop.x, points.leftTop.y));
            pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(points.rightTop.x, points.rightTop.y));
            pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(points.rightNeck.x, points.rightNeck.y));
            pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(points.rightBottom.x, points.rightBottom.y));
            pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(points.leftBottom.x, points.leftBottom.y));
            pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(points.leftNeck.x, points.leftNeck.y));
            pathCommands.Add(pathCommandBuilder._buildLineToPathCommand(points.leftTop.x, points.leftTop.y));
            pathCommands.Add(pathCommandBuilder._buildClosePathCommand());

            // The result is one path holding two closed subpaths: the reference funnel, then the
            // funnel itself.
            return PathBuilder2._defaultPathBuilder._buildPath(pathCommands);
        }
    }
}
