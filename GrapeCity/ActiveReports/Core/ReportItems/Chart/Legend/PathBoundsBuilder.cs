/*
 * Computes an axis-aligned bounding rectangle for a path made of move, line, cubic curve,
 * quadratic curve, arc and close commands. Both public methods walk the commands in order,
 * tracking the current point and the start of the current figure. Moves and lines extend the box
 * point by point through IncludePoint. Curves build a box per segment from the segment's end
 * values plus its interior extremes and union it in. Arcs map a circle through a transform matrix
 * in IncludeArcExtremes. The two methods differ only in where each arc's matrix comes from, and
 * both return null when no command adds anything to the bounds.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Stateless apart from epsilon and the static scratch lists, so the single shared instance in
    /// _defaultPathBoundRectangleBuilder can serve callers in place of new instances.
    /// </summary>
    internal class PathBoundsBuilder : IPathBoundBuilder
    {
        /// <summary>
        /// Scratch buffer shared by every instance: FindCubicExtremes writes a cubic's parameter
        /// roots here and the caller reads back only the first count entries, so stale entries from
        /// earlier segments are never read.
        /// </summary>
        private static readonly List<double> xExtremes;
        /// <summary>
        /// Same role as xExtremes for the y coordinate; kept separate so the x roots are not
        /// overwritten while they are still being read.
        /// </summary>
        private static readonly List<double> yExtremes;
        /// <summary>
        /// Default shared builder, created in the static constructor after both scratch lists
        /// exist.
        /// </summary>
        public static readonly IPathBoundBuilder _defaultPathBoundRectangleBuilder;
        /// <summary>
        /// Tolerance used by IsZero and IsNotZero when deciding whether a derivative coefficient or
        /// discriminant counts as zero.
        /// </summary>
        private readonly double epsilon;

        public PathBoundsBuilder()
        {
            epsilon = EmbeddedArrays.GetDouble(65);
        }

        /// <summary>
        /// Same walk as _buildPathBoundRectangle, except that each arc is mapped by a matrix taken
        /// from matrices instead of one built from the arc's radii, rotation and centre.
        /// </summary>
        public IRectangle _buildPathBoundRectangleByMatrix(IPath path, List<ITransformMatrix> matrices)
        {
            // Stays null until the first command contributes a point or box, which is what the
            // caller gets for an empty path.
            IRectangle bounds = null;
            // currentX/currentY hold the end of the previous command, which is the first control
            // value of the next curve; startX/startY hold the last move target for the close
            // branch.
            double currentX = EmbeddedArrays.GetDouble(0);
            double currentY = EmbeddedArrays.GetDouble(0);
            double startX = EmbeddedArrays.GetDouble(0);
            double startY = EmbeddedArrays.GetDouble(0);
            using (List<IPathCommand>.Enumerator enumerator = path.commands.GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    IPathCommand command = enumerator.Current;
                    // Move command: extends the bounds by its target and also starts a new figure.
                    if ((int)command.type == 0)
                    {
                        IMoveToPathCommand moveTo = command as IMoveToPathCommand;
                        double x = moveTo.x;
                        double y = moveTo.y;
                        bounds = IncludePoint(bounds, x, y);
                        // Recording the figure start here lets the close branch return the current
                        // point to it.
                        currentX = startX = x;
                        currentY = startY = y;
                    }
                    else if ((int)command.type == EmbeddedArrays.GetInt(1))
                    {
                        // Line command: only the end point is added, since the start was already
                        // included by the previous command.
                        ILinePathCommand line = command as ILinePathCommand;
                        double x = line.x;
                        double y = line.y;
                        bounds = IncludePoint(bounds, x, y);
                        currentX = x;
                        currentY = y;
                    }
                    else if ((int)command.type == EmbeddedArrays.GetInt(2))
                    {
                        // Cubic curve: the box must cover the end points and any turning points
                        // inside the segment, which can lie beyond the end points when the control
                        // points do.
                        ICubicCurvePathCommand cubic = command as ICubicCurvePathCommand;
                        double control1X = cubic.cpx1;
                        double control1Y = cubic.cpy1;
                        double control2X = cubic.cpx2;
                        double control2Y = cubic.cpy2;
                        double endX = cubic.x;
                        double endY = cubic.y;
                        // Seeded from embedded constants; if no root falls in range the seeds are
                        // kept and the min/max with the end values below decide the box alone.
                        double minX = EmbeddedArrays.GetDouble(6);
                        double maxX = EmbeddedArrays.GetDouble(5);
                        // Roots are parameter values, not coordinates; each one is turned into a
                        // coordinate by EvaluateCubic in the loop.
                        int countX = FindCubicExtremes(currentX, control1X, control2X, endX, xExtremes);
                        for (int index = EmbeddedArrays.GetInt(0); index < countX; index += EmbeddedArrays.GetInt(1))
                        {
                            double value = EvaluateCubic(currentX, control1X, control2X, endX, ArrayExtensions.Get<double>(xExtremes, index));
                            minX = MathHelper.huy(value, minX);
                            maxX = MathHelper.huv(value, maxX);
                        }
                        double minY = EmbeddedArrays.GetDouble(6);
                        double maxY = EmbeddedArrays.GetDouble(5);
                        int countY = FindCubicExtremes(currentY, control1Y, control2Y, endY, yExtremes);
                        for (int index = EmbeddedArrays.GetInt(0); index < countY; index += EmbeddedArrays.GetInt(1))
                        {
                            double value = EvaluateCubic(currentY, control1Y, control2Y, endY, ArrayExtensions.Get<double>(yExtremes, index));
                            minY = MathHelper.huy(value, minY);
                            maxY = MathHelper.huv(value, maxY);
                        }
                        // Example: x runs from 0 to 10 and a turning point evaluates to 12, so
                        // left is 0 and width is 12 - 0 = 12.
                        double left = MathHelper.min(new double[] { currentX, endX, minX });
                        double top = MathHelper.min(new double[] { currentY, endY, minY });
                        double width = MathHelper.max(new double[] { currentX, endX, maxX }) - left;
                        double height = MathHelper.max(new double[] { currentY, endY, maxY }) - top;
                        IRectangle curveBounds = GeometryFactory.buildRectangle(left, top, width, height);
                        // The union is only taken once bounds exists, so the first curve of a path
                        // becomes the bounds as is.
                        bounds = (bounds != null) ? RectangleHelper._unionOfRectangles(new IRectangle[] { curveBounds, bounds }) : curveBounds;
                        currentX = endX;
                        currentY = endY;
                    }
                    else if ((int)command.type == EmbeddedArrays.GetInt(14))
                    {
                        // Quadratic curve: one candidate parameter per axis from
                        // FindQuadraticExtreme, bounded through huy and huv by two embedded
                        // constants before evaluation so that the sample stays in the range the
                        // segment covers.
                        IQuadraticCurvePathCommand quadratic = command as IQuadraticCurvePathCommand;
                        double controlX = quadratic.cpx;
                        double controlY = quadratic.cpy;
                        double endX = quadratic.x;
                        double endY = quadratic.y;
                        double tX = MathHelper.huv(MathHelper.huy(FindQuadraticExtreme(currentX, controlX, endX), EmbeddedArrays.GetDouble(1)), EmbeddedArrays.GetDouble(0));
                        double extremeX = EvaluateQuadratic(currentX, controlX, endX, tX);
                        double left = MathHelper.min(new double[] { currentX, endX, extremeX });
                        double width = MathHelper.max(new double[] { currentX, endX, extremeX }) - left;
                        double tY = MathHelper.huv(MathHelper.huy(FindQuadraticExtreme(currentY, controlY, endY), EmbeddedArrays.GetDouble(1)), EmbeddedArrays.GetDouble(0));
                        double extremeY = EvaluateQuadratic(currentY, controlY, endY, tY);
                        double top = MathHelper.min(new double[] { currentY, endY, extremeY });
                        double height = MathHelper.max(new double[] { currentY, endY, extremeY }) - top;
                        // The box spans the min and max of start, end and the sampled value on
                        // each axis, the same scheme as the cubic branch.
                        IRectangle curveBounds = GeometryFactory.buildRectangle(left, top, width, height);
                        bounds = (bounds != null) ? RectangleHelper._unionOfRectangles(new IRectangle[] { curveBounds, bounds }) : curveBounds;
                        currentX = endX;
                        currentY = endY;
                    }
                    else if ((int)command.type == EmbeddedArrays.GetInt(19))
                    {
                        // Arc command: the arc is reduced to a circle of the larger radius around
                        // the origin, and the matrix maps that circle into path space.
                        IArcPathCommandBase arc = command as IArcPathCommandBase;
                        // shift is called once per arc, so the list is consumed in the order the
                        // arcs appear; a null result skips the arc's contribution to the bounds.
                        ITransformMatrix matrix = ArrayExtensions.shift<ITransformMatrix>(matrices);
                        if (matrix != null)
                        {
                            // Converts the arc from its end-point form into centre and angle form,
                            // using the current point as its start.
                            ICanvasArcPathCommand canvasArc = PathCommandUtil._toCanvasArcPathCommand(arc, currentX, currentY);
                            double radiusX = canvasArc.rx;
                            double radiusY = canvasArc.ry;
                            // The larger radius is used because any squashing of the other axis is
                            // expected to come from the matrix.
                            double radius = radiusX > radiusY ? radiusX : radiusY;
                            bool counterclockwise = canvasArc.counterclockwise == EmbeddedArrays.GetInt(1);
                            double startAngle = canvasArc.startAngle;
                            double endAngle = canvasArc.startAngle + canvasArc.sweepAngle;
                            // NaN radius or angles, as produced by degenerate arcs, would make
                            // every extreme NaN, so such arcs add nothing.
                            if (!NumberUtil.isNaN(radius) && !NumberUtil.isNaN(startAngle) && !NumberUtil.isNaN(endAngle))
                            {
                                // Swapping the angles of a counterclockwise arc lets
                                // IncludeArcExtremes assume one sweep direction.
                                if (counterclockwise)
                                {
                                    double swap = startAngle;
                                    startAngle = endAngle;
                                    endAngle = swap;
                                }
                                bounds = IncludeArcExtremes(radius, startAngle, endAngle, matrix, bounds);
                            }
                        }
                        // The current point always advances to the arc's end, even when the arc
                        // was skipped for a missing matrix or NaN values.
                        currentX = (double)PathCommandUtil._getCommandEndPointXCoordinate(arc);
                        currentY = (double)PathCommandUtil._getCommandEndPointYCoordinate(arc);
                    }
                    else if ((int)command.type == EmbeddedArrays.GetInt(24))
                    {
                        // Close command adds no point; it only returns the current point to the
                        // figure start, so a following curve begins there.
                        currentX = startX;
                        currentY = startY;
                    }
                }
            }
            return bounds;
        }

        /// <summary>
        /// Computes the bounds of a path by itself, building a matrix for each arc from that arc's
        /// own radii, rotation and centre.
        /// </summary>
        public IRectangle _buildPathBoundRectangle(IPath path)
        {
            IRectangle result = null;
            double lastX = EmbeddedArrays.GetDouble(0);
            double lastY = EmbeddedArrays.GetDouble(0);
            double figureStartX = EmbeddedArrays.GetDouble(0);
            double figureStartY = EmbeddedArrays.GetDouble(0);
            using (List<IPathCommand>.Enumerator commands = path.commands.GetEnumerator())
            {
                while (commands.MoveNext())
                {
                    IPathCommand item = commands.Current;
                    // Move command: extends the result and records the figure start used by the
                    // close branch.
                    if ((int)item.type == 0)
                    {
                        IMoveToPathCommand move = item as IMoveToPathCommand;
                        double pointX = move.x;
                        double pointY = move.y;
                        result = IncludePoint(result, pointX, pointY);
                        lastX = figureStartX = pointX;
                        lastY = figureStartY = pointY;
                    }
                    else if ((int)item.type == EmbeddedArrays.GetInt(1))
                    {
                        // Line command: only the target point is added to the result.
                        ILinePathCommand lineTo = item as ILinePathCommand;
                        double pointX = lineTo.x;
                        double pointY = lineTo.y;
                        result = IncludePoint(result, pointX, pointY);
                        lastX = pointX;
                        lastY = pointY;
                    }
                    else if ((int)item.type == EmbeddedArrays.GetInt(2))
                    {
                        // Cubic curve, handled as in _buildPathBoundRectangleByMatrix: end values
                        // plus in-range derivative roots per axis.
                        ICubicCurvePathCommand curve = item as ICubicCurvePathCommand;
                        double firstControlX = curve.cpx1;
                        double firstControlY = curve.cpy1;
                        double secondControlX = curve.cpx2;
                        double secondControlY = curve.cpy2;
                        double targetX = curve.x;
                        double targetY = curve.y;
                        double lowestX = EmbeddedArrays.GetDouble(6);
                        double highestX = EmbeddedArrays.GetDouble(5);
                        // Overwrites the shared xExtremes buffer; the loop that follows reads only
                        // rootCountX entries.
                        int rootCountX = FindCubicExtremes(lastX, firstControlX, secondControlX, targetX, xExtremes);
                        for (int rootIndex = EmbeddedArrays.GetInt(0); rootIndex < rootCountX; rootIndex += EmbeddedArrays.GetInt(1))
                        {
                            double coordinate = EvaluateCubic(lastX, firstControlX, secondControlX, targetX, ArrayExtensions.Get<double>(xExtremes, rootIndex));
                            lowestX = MathHelper.huy(coordinate, lowestX);
                            highestX = MathHelper.huv(coordinate, highestX);
                        }
                        double lowestY = EmbeddedArrays.GetDouble(6);
                        double highestY = EmbeddedArrays.GetDouble(5);
                        int rootCountY = FindCubicExtremes(lastY, firstControlY, secondControlY, targetY, yExtremes);
                        for (int rootIndex = EmbeddedArrays.GetInt(0); rootIndex < rootCountY; rootIndex += EmbeddedArrays.GetInt(1))
                        {
                            double coordinate = EvaluateCubic(lastY, firstControlY, secondControlY, targetY, ArrayExtensions.Get<double>(yExtremes, rootIndex));
                            lowestY = MathHelper.huy(coordinate, lowestY);
                            highestY = MathHelper.huv(coordinate, highestY);
                        }
                        // The box is the min and max over the previous point, the target and the
                        // folded extremes on each axis.
                        double boxLeft = MathHelper.min(new double[] { lastX, targetX, lowestX });
                        double boxTop = MathHelper.min(new double[] { lastY, targetY, lowestY });
                        double boxWidth = MathHelper.max(new double[] { lastX, targetX, highestX }) - boxLeft;
                        double boxHeight = MathHelper.max(new double[] { lastY, targetY, highestY }) - boxTop;
                        IRectangle segmentBounds = GeometryFactory.buildRectangle(boxLeft, boxTop, boxWidth, boxHeight);
                        result = (result != null) ? RectangleHelper._unionOfRectangles(new IRectangle[] { segmentBounds, result }) : segmentBounds;
                        lastX = targetX;
                        lastY = targetY;
                    }
                    else if ((int)item.type == EmbeddedArrays.GetInt(14))
                    {
                        // Quadratic curve: a single candidate parameter per axis, bounded between
                        // two embedded constants, then evaluated.
                        IQuadraticCurvePathCommand curve = item as IQuadraticCurvePathCommand;
                        double pivotX = curve.cpx;
                        double pivotY = curve.cpy;
                        double targetX = curve.x;
                        double targetY = curve.y;
                        double parameterX = MathHelper.huv(MathHelper.huy(FindQuadraticExtreme(lastX, pivotX, targetX), EmbeddedArrays.GetDouble(1)), EmbeddedArrays.GetDouble(0));
                        double peakX = EvaluateQuadratic(lastX, pivotX, targetX, parameterX);
                        double boxLeft = MathHelper.min(new double[] { lastX, targetX, peakX });
                        double boxWidth = MathHelper.max(new double[] { lastX, targetX, peakX }) - boxLeft;
                        double parameterY = MathHelper.huv(MathHelper.huy(FindQuadraticExtreme(lastY, pivotY, targetY), EmbeddedArrays.GetDouble(1)), EmbeddedArrays.GetDouble(0));
                        double peakY = EvaluateQuadratic(lastY, pivotY, targetY, parameterY);
                        double boxTop = MathHelper.min(new double[] { lastY, targetY, peakY });
                        double boxHeight = MathHelper.max(new double[] { lastY, targetY, peakY }) - boxTop;
                        IRectangle segmentBounds = GeometryFactory.buildRectangle(boxLeft, boxTop, boxWidth, boxHeight);
                        result = (result != null) ? RectangleHelper._unionOfRectangles(new IRectangle[] { segmentBounds, result }) : segmentBounds;
                        lastX = targetX;
                        lastY = targetY;
                    }
                    else if ((int)item.type == EmbeddedArrays.GetInt(19))
                    {
                        // Arc command: a matrix is built here in place of one taken from a list.
                        IArcPathCommandBase fit = item as IArcPathCommandBase;
                        double rotation = fit.rotation;
                        double radiusX = fit.rx;
                        double radiusY = fit.ry;
                        // Only the smaller radius gets a ratio; example: rx 10 and ry 5 give
                        // scaleY = 5 / 10 = 0.5 while scaleX takes the embedded constant, and
                        // radius below is 10.
                        double scaleX = radiusX < radiusY ? radiusX / radiusY : EmbeddedArrays.GetDouble(1);
                        double scaleY = radiusX > radiusY ? radiusY / radiusX : EmbeddedArrays.GetDouble(1);
                        // The canvas form supplies the centre and the angles measured from the
                        // previous point.
                        ICanvasArcPathCommand canvasArc = PathCommandUtil._toCanvasArcPathCommand(fit, lastX, lastY);
                        double radius = radiusX > radiusY ? radiusX : radiusY;
                        bool counterclockwise = canvasArc.counterclockwise == EmbeddedArrays.GetInt(1);
                        double fromAngle = canvasArc.startAngle;
                        double toAngle = canvasArc.startAngle + canvasArc.sweepAngle;
                        // NaN scale factors, rotation or centre would poison the matrix, so such
                        // arcs add no bounds but still move the current point.
                        if (!NumberUtil.isNaN(scaleX) && !NumberUtil.isNaN(scaleY) && !NumberUtil.isNaN(rotation) && !NumberUtil.isNaN(canvasArc.cx) && !NumberUtil.isNaN(canvasArc.cy))
                        {
                            // The order scale, rotate, translate is kept; changing it changes the
                            // composite matrix and so the mapped circle.
                            ITransformMatrix transform = new Matrix2D(null);
                            transform.scale(scaleX, scaleY);
                            transform.rotate(rotation, null);
                            transform.translate(canvasArc.cx, canvasArc.cy);
                            // Second guard, on the radius and angles that IncludeArcExtremes uses
                            // directly.
                            if (!NumberUtil.isNaN(radius) && !NumberUtil.isNaN(fromAngle) && !NumberUtil.isNaN(toAngle))
                            {
                                // Reversing the angles of a counterclockwise arc gives
                                // IncludeArcExtremes a single sweep direction.
                                if (counterclockwise)
                                {
                                    double temporary = fromAngle;
                                    fromAngle = toAngle;
                                    toAngle = temporary;
                                }
                                // The circle of the larger radius around the origin is mapped
                                // through transform, which squashes the other axis back to the
                                // smaller radius.
                                result = IncludeArcExtremes(radius, fromAngle, toAngle, transform, result);
                            }
                        }
                        // Always taken from the command's own end point, whether or not the arc
                        // added to the result.
                        lastX = (double)PathCommandUtil._getCommandEndPointXCoordinate(fit);
                        lastY = (double)PathCommandUtil._getCommandEndPointYCoordinate(fit);
                    }
                    else if ((int)item.type == EmbeddedArrays.GetInt(24))
                    {
                        // Close command: no bounds change, just the reset to the figure start.
                        lastX = figureStartX;
                        lastY = figureStartY;
                    }
                }
            }
            // Null when the path had no command that contributed a point or box.
            return result;
        }

        /// <summary>
        /// Grows a rectangle to contain one point, changing the passed rectangle in place and
        /// returning it; with null it starts a new rectangle at the point.
        /// </summary>
        private IRectangle IncludePoint(IRectangle rectangle, double x, double y)
        {
            if (rectangle == null)
            {
                return GeometryFactory.buildRectangle(x, y, EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0));
            }
            // Each axis is handled once, with an if/else, because a point cannot lie past both
            // edges of the same axis.
            if (x < rectangle.left)
            {
                // Right is read before left moves, so the right edge stays put; example: right 5
                // and x 0 give left 0 and width 5.
                double right = rectangle.right;
                rectangle.left = x;
                rectangle.width = right - x;
            }
            else if (x > rectangle.right)
            {
                // Growing right only widens; left is unchanged.
                rectangle.width += x - rectangle.right;
            }
            // The y axis follows the same rules as x, using top and bottom.
            if (y < rectangle.top)
            {
                // Bottom is saved before top moves so the bottom edge stays fixed.
                double bottom = rectangle.bottom;
                rectangle.top = y;
                rectangle.height = bottom - y;
            }
            else if (y > rectangle.bottom)
            {
                rectangle.height += y - rectangle.bottom;
            }
            return rectangle;
        }

        /// <summary>
        /// Finds the parameter values where a one-axis cubic's derivative vanishes, writes those
        /// inside the accepted range into roots and returns how many were written.
        /// </summary>
        private int FindCubicExtremes(double p0, double p1, double p2, double p3, List<double> roots)
        {
            // b and c are the linear and constant coefficients of the derivative, built from the
            // four control values with embedded weights.
            double b = EmbeddedArrays.GetDouble(49) * p2 - EmbeddedArrays.GetDouble(84) * p1 + EmbeddedArrays.GetDouble(49) * p0;
            double c = EmbeddedArrays.GetDouble(26) * p1 - EmbeddedArrays.GetDouble(26) * p0;
            int count = EmbeddedArrays.GetInt(0);
            // a is the leading coefficient; when it is near zero the derivative is linear rather
            // than quadratic.
            double a = EmbeddedArrays.GetDouble(112) * p1 + EmbeddedArrays.GetDouble(26) * p3 - EmbeddedArrays.GetDouble(26) * p0 - EmbeddedArrays.GetDouble(112) * p2;
            // Linear case: one root at -c / b, taken only when b is clearly non-zero so that the
            // division is meaningful.
            if (IsZero(a))
            {
                if (IsNotZero(b))
                {
                    double t = -c / b;
                    // Roots outside the bounds given by the two embedded constants are dropped,
                    // since they lie beyond the segment's ends.
                    if (t >= EmbeddedArrays.GetDouble(0) && t <= EmbeddedArrays.GetDouble(1))
                    {
                        HashHelper._assignValueToArray<double>(roots, count++, t, EmbeddedArrays.GetDouble(2));
                    }
                }
            }
            else
            {
                // Quadratic case: the sign of this discriminant decides between no real root, a
                // double root and two roots.
                double discriminant = b * b - EmbeddedArrays.GetDouble(32) * a * c;
                if (IsZero(discriminant))
                {
                    HashHelper._assignValueToArray<double>(roots, EmbeddedArrays.GetDouble(0), -b / (EmbeddedArrays.GetDouble(24) * a), EmbeddedArrays.GetDouble(2));
                }
                else if (discriminant > EmbeddedArrays.GetDouble(0))
                {
                    // Two roots from the quadratic formula; each is checked on its own, so zero,
                    // one or two may be written.
                    double root = MathHelper.sqrt(discriminant);
                    double lower = (-b - root) / (EmbeddedArrays.GetDouble(24) * a);
                    double upper = (-b + root) / (EmbeddedArrays.GetDouble(24) * a);
                    // upper is stored before lower, so the order in roots depends on the sign of
                    // a, not on size; callers only fold the values, so order does not matter.
                    if (upper >= EmbeddedArrays.GetDouble(0) && upper <= EmbeddedArrays.GetDouble(1))
                    {
                        HashHelper._assignValueToArray<double>(roots, count++, upper, EmbeddedArrays.GetDouble(2));
                    }
                    if (lower >= EmbeddedArrays.GetDouble(0) && lower <= EmbeddedArrays.GetDouble(1))
                    {
                        HashHelper._assignValueToArray<double>(roots, count++, lower, EmbeddedArrays.GetDouble(2));
                    }
                }
            }
            // Only this many leading entries of roots are valid for this call.
            return count;
        }

        /// <summary>
        /// Combines the four control values with weights built from t and its complement h, giving
        /// one coordinate of the cubic at t.
        /// </summary>
        private double EvaluateCubic(double p0, double p1, double p2, double p3, double t)
        {
            double h = EmbeddedArrays.GetDouble(1) - t;
            return h * h * (h * p0 + EmbeddedArrays.GetDouble(26) * t * p1) + t * t * (t * p3 + EmbeddedArrays.GetDouble(26) * h * p2);
        }

        /// <summary>
        /// True only for values strictly between -epsilon and epsilon.
        /// </summary>
        private bool IsZero(double value)
        {
            if (value > -epsilon)
            {
                return value < epsilon;
            }
            else
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }
        }

        /// <summary>
        /// True when value lies beyond epsilon on either side; used to guard the division in the
        /// linear root case.
        /// </summary>
        private bool IsNotZero(double value)
        {
            if (value > epsilon)
            {
                return true;
            }
            else
            {
                return value < -epsilon;
            }
        }

        /// <summary>
        /// Returns a candidate parameter for the turning point of a one-axis quadratic as (p0 - p1)
        /// / denominator.
        /// </summary>
        private double FindQuadraticExtreme(double p0, double p1, double p2)
        {
            double denominator = p0 + p2 - EmbeddedArrays.GetDouble(24) * p1;
            // An exactly zero denominator would divide by zero, so a fixed embedded parameter is
            // returned instead.
            if (denominator == EmbeddedArrays.GetDouble(0))
            {
                return EmbeddedArrays.GetDouble(27);
            }
            else
            {
                return (p0 - p1) / denominator;
            }
        }

        /// <summary>
        /// Weights p0, p1 and p2 by terms built from t and its complement g, giving one coordinate
        /// of the quadratic at t.
        /// </summary>
        private double EvaluateQuadratic(double p0, double p1, double p2, double t)
        {
            double g = EmbeddedArrays.GetDouble(1) - t;
            return g * (g * p0 + EmbeddedArrays.GetDouble(24) * t * p1) + t * t * p2;
        }

        /// <summary>
        /// Adds to bounds the mapped start and end of an arc on a circle of the given radius around
        /// the origin, plus each of the circle's four axis points that the sweep passes.
        /// </summary>
        private IRectangle IncludeArcExtremes(double radius, double startAngle, double endAngle, ITransformMatrix matrix, IRectangle bounds)
        {
            double zero = EmbeddedArrays.GetDouble(0);
            // Start and end are computed on the untransformed circle so that their signs against
            // zero can choose the quadrant branch below.
            IPoint2 start = GeometryFactory.buildPoint(radius * MathHelper.cos(startAngle), radius * MathHelper.sin(startAngle));
            IPoint2 end = GeometryFactory.buildPoint(radius * MathHelper.cos(endAngle), radius * MathHelper.sin(endAngle));
            // The four axis points are where an untransformed circle reaches its extremes in x and
            // y.
            IPoint2 top = GeometryFactory.buildPoint(zero, radius);
            IPoint2 left = GeometryFactory.buildPoint(-radius, zero);
            IPoint2 bottom = GeometryFactory.buildPoint(zero, -radius);
            IPoint2 right = GeometryFactory.buildPoint(radius, zero);
            // All six points are mapped through the matrix before any is added, so the bounds are
            // in the matrix's output space.
            IPoint2 startPoint = matrix.transformPoint(start.x, start.y, null);
            IPoint2 endPoint = matrix.transformPoint(end.x, end.y, null);
            IPoint2 topPoint = matrix.transformPoint(top.x, top.y, null);
            IPoint2 leftPoint = matrix.transformPoint(left.x, left.y, null);
            IPoint2 bottomPoint = matrix.transformPoint(bottom.x, bottom.y, null);
            IPoint2 rightPoint = matrix.transformPoint(right.x, right.y, null);
            // Start and end are always added; the axis points only when the branch tests show the
            // sweep crosses them.
            bounds = IncludePoint(bounds, startPoint.x, startPoint.y);
            bounds = IncludePoint(bounds, endPoint.x, endPoint.y);
            // The branch is chosen by the quadrant of the start point; inside it, the end point's
            // signs and its position against the start decide each axis point; example: a start
            // with positive x and non-negative y and an end with x at most zero adds the top
            // point.
            if (start.x > zero && start.y >= zero)
            {
                if (end.x <= zero || end.y < start.y)
                {
                    bounds = IncludePoint(bounds, topPoint.x, topPoint.y);
                }
                if (end.y <= zero || end.x > start.x && end.y >= zero)
                {
                    bounds = IncludePoint(bounds, leftPoint.x, leftPoint.y);
                }
                if (end.x >= zero && end.y <= zero || end.x > start.x && end.y >= zero)
                {
                    bounds = IncludePoint(bounds, bottomPoint.x, bottomPoint.y);
                }
                if (end.x > start.x && end.y >= zero)
                {
                    bounds = IncludePoint(bounds, rightPoint.x, rightPoint.y);
                }
            }
            else if (start.x <= zero && start.y > zero)
            {
                if (end.x > start.x && end.y >= zero)
                {
                    bounds = IncludePoint(bounds, topPoint.x, topPoint.y);
                }
                if (end.y <= zero || end.x > start.x && end.y >= zero)
                {
                    bounds = IncludePoint(bounds, leftPoint.x, leftPoint.y);
                }
                if (end.x >= zero || end.x > start.x && end.y >= zero)
                {
                    bounds = IncludePoint(bounds, bottomPoint.x, bottomPoint.y);
                }
                if (end.x >= zero && end.y >= zero || end.x > start.x && end.y >= zero)
                {
                    bounds = IncludePoint(bounds, rightPoint.x, rightPoint.y);
                }
            }
            else if (start.x < zero && start.y <= zero)
            {
                if (end.x <= zero && end.y > start.y)
                {
                    bounds = IncludePoint(bounds, topPoint.x, topPoint.y);
                }
                if (end.y <= zero && end.x < start.x)
                {
                    bounds = IncludePoint(bounds, leftPoint.x, leftPoint.y);
                }
                if (end.x >= zero || end.x <= zero && end.y > start.y)
                {
                    bounds = IncludePoint(bounds, bottomPoint.x, bottomPoint.y);
                }
                if (end.y >= zero || end.y <= zero && end.x < start.x)
                {
                    bounds = IncludePoint(bounds, rightPoint.x, rightPoint.y);
                }
            }
            else if (start.x >= zero && start.y < zero)
            {
                if (end.x <= zero || end.y < zero && end.x < start.x)
                {
                    bounds = IncludePoint(bounds, topPoint.x, topPoint.y);
                }
                if (end.y <= zero && end.x < start.x)
                {
                    bounds = IncludePoint(bounds, leftPoint.x, leftPoint.y);
                }
                if (end.x >= zero && end.y < start.y)
                {
                    bounds = IncludePoint(bounds, bottomPoint.x, bottomPoint.y);
                }
                if (end.y >= zero || end.y < zero && end.x < start.x)
                {
                    bounds = IncludePoint(bounds, rightPoint.x, rightPoint.y);
                }
            }
            return bounds;
        }

        /// <summary>
        /// Builds the shared scratch lists before the default instance so that every static member
        /// exists before any use.
        /// </summary>
        static PathBoundsBuilder()
        {
            // One list per axis, shared by every instance through the static fields.
            xExtremes = new List<double>();
            yExtremes = new List<double>();
            // The shared instance runs the instance constructor, which reads its epsilon from the
            // embedded table.
            _defaultPathBoundRectangleBuilder = new PathBoundsBuilder();
        }
    }
}
