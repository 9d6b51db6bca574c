/*
 * Derives geometric facts from lists of path commands and turns them into SVG path data. The
 * endpoint helpers test a command against each move-to, line, curve and arc interface and then
 * read or compute its final point. The current-position helpers build on them and fall back to the
 * latest move-to after a close command. BuildExpression walks a command list once and appends one
 * SVG segment letter and its numbers for each command it recognizes. The two converters translate
 * arcs between the SVG endpoint form and the center-and-angle form, and use the private vector
 * helpers to measure angles.
 */
using System;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// A collection of helper functions for working with `.Path` objects.
    /// </summary>
    internal class PathCommandUtil
    {
        /// <summary>
        /// Returns the X coordinate of the ending point of a given path command.
        /// </summary>
        /// <returns>
        /// The X coordinate.
        /// </returns>
        public static double _getCommandEndPointXCoordinate(IPathCommand command)
        {
            // Each branch tests one command interface in turn and the first match wins, so a
            // command that implements several of these interfaces reports the x of the earliest
            // one listed.
            if (command is IMoveToPathCommand)
            {
                return ((IMoveToPathCommand)command).x;
            }
            if (command is ILinePathCommand)
            {
                return ((ILinePathCommand)command).x;
            }
            if (command is ICubicCurvePathCommand)
            {
                return ((ICubicCurvePathCommand)command).x;
            }
            if (command is IQuadraticCurvePathCommand)
            {
                return ((IQuadraticCurvePathCommand)command).x;
            }
            if (command is ISvgArcPathCommand)
            {
                return ((ISvgArcPathCommand)command).x;
            }
            if (command is ICanvasArcPathCommand)
            {
                ICanvasArcPathCommand arc = (ICanvasArcPathCommand)command;
                // Canvas arcs store a center, radii and angles rather than an endpoint, so the end
                // is found on the ellipse at startAngle + sweepAngle; for example cx 0, rx 10,
                // start 0 and sweep π/2 give 10·cos(π/2) ≈ 0.
                return arc.cx + arc.rx * global::System.Math.Cos(arc.startAngle + arc.sweepAngle);
            }
            // Any command not matched above, including ClosePathCommand, yields the fallback value
            // read from EmbeddedArrays at index 2, the same value the Y method and the
            // current-position helpers return.
            return EmbeddedArrays.GetDouble(2);
        }

        /// <summary>
        /// Returns the Y coordinate of the ending point of a given path command.
        /// </summary>
        /// <returns>
        /// The Y coordinate.
        /// </returns>
        public static double _getCommandEndPointYCoordinate(IPathCommand command)
        {
            // Mirrors the X method branch for branch, so the two must be kept in step whenever a
            // command type is added or reordered.
            if (command is IMoveToPathCommand)
            {
                return ((IMoveToPathCommand)command).y;
            }
            if (command is ILinePathCommand)
            {
                return ((ILinePathCommand)command).y;
            }
            if (command is ICubicCurvePathCommand)
            {
                return ((ICubicCurvePathCommand)command).y;
            }
            if (command is IQuadraticCurvePathCommand)
            {
                return ((IQuadraticCurvePathCommand)command).y;
            }
            if (command is ISvgArcPathCommand)
            {
                return ((ISvgArcPathCommand)command).y;
            }
            if (command is ICanvasArcPathCommand)
            {
                ICanvasArcPathCommand arc = (ICanvasArcPathCommand)command;
                // With the same example arc (cy 0, ry 10, start 0, sweep π/2) this gives
                // 10·sin(π/2) = 10, so the arc ends at (0, 10).
                return arc.cy + arc.ry * global::System.Math.Sin(arc.startAngle + arc.sweepAngle);
            }
            return EmbeddedArrays.GetDouble(2);
        }

        /// <summary>
        /// Returns starting point of path subpath.
        /// </summary>
        public static IPoint2 _getSubPathStartPoint(List<IPathCommand> commands)
        {
            // Scans from the end so that the most recent move-to is found, which is the one that
            // began the subpath a trailing close command ends.
            for (double i = commands.Count - 1D; i >= 0D; i -= 1D)
            {
                if (ArrayExtensions.Get(commands, i) is IMoveToPathCommand)
                {
                    IMoveToPathCommand moveTo = (IMoveToPathCommand)ArrayExtensions.Get(commands, i);
                    return GeometryFactory.buildPoint(moveTo.x, moveTo.y);
                }
            }
            // A list with no move-to, including an empty list, reports the origin rather than the
            // fallback value used elsewhere.
            return GeometryFactory.buildPoint(0D, 0D);
        }

        /// <summary>
        /// Returns the X coordinate of the next relative command's position.
        /// </summary>
        public static double _getPathCommandsCurrentX(List<IPathCommand> commands)
        {
            // A null list and an empty list both give the fallback value instead of throwing.
            if (commands == null)
            {
                return EmbeddedArrays.GetDouble(2);
            }
            if (commands.Count > 0)
            {
                IPathCommand lastCommand = ArrayExtensions.Get(commands, commands.Count - 1);
                // After a close command the pen returns to the subpath's start, so the position is
                // the latest move-to's point; the close command has no endpoint of its own.
                if (lastCommand is ClosePathCommand)
                {
                    return _getSubPathStartPoint(commands).x;
                }
                return _getCommandEndPointXCoordinate(lastCommand);
            }
            return EmbeddedArrays.GetDouble(2);
        }

        /// <summary>
        /// Returns the Y coordinate of the next relative command's position.
        /// </summary>
        public static double _getPathCommandsCurrentY(List<IPathCommand> commands)
        {
            // Follows the same null, empty and close-command rules as the X version so that the
            // two coordinates always describe one point.
            if (commands == null)
            {
                return EmbeddedArrays.GetDouble(2);
            }
            if (commands.Count > 0)
            {
                IPathCommand lastCommand = ArrayExtensions.Get(commands, commands.Count - 1);
                if (lastCommand is ClosePathCommand)
                {
                    return _getSubPathStartPoint(commands).y;
                }
                return _getCommandEndPointYCoordinate(lastCommand);
            }
            return EmbeddedArrays.GetDouble(2);
        }

        /// <summary>
        /// Returns the 'd' attribute SVG part value for the pathCommands list.
        /// </summary>
        public static string _getPathExpression(IPath path, bool useFixedPrecision = false)
        {
            // Paths that carry their own expression return it unchanged, so useFixedPrecision has
            // no effect for them; a null path fails this test and then throws
            // NullReferenceException when commands is read.
            if (path is IPathExpression)
            {
                return ((IPathExpression)path)._getExpression();
            }
            return BuildExpression(path.commands, useFixedPrecision);
        }

        private static string BuildExpression(List<IPathCommand> commands, bool useFixedPrecision)
        {
            // The digit count passed to toFixed is read once from EmbeddedArrays at index 26 and
            // used for every number in the expression.
            double precision = EmbeddedArrays.GetDouble(26);
            // Each segment is appended with a leading space, so the result begins with a space,
            // and move-to and quadratic segments add a trailing one; a move-to (0,0) followed by a
            // line to (10,5), if the numbers format as 0, 10 and 5, gives " M0 0  L10 5".
            string result = "";
            using (List<IPathCommand>.Enumerator enumerator = commands.GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    IPathCommand command = enumerator.Current;
                    if (command is IMoveToPathCommand)
                    {
                        IMoveToPathCommand moveTo = (IMoveToPathCommand)command;
                        string x = useFixedPrecision == true ? NumberExtensions.toFixed(moveTo.x, precision) : NumberExtensions.toString(moveTo.x);
                        string y = useFixedPrecision == true ? NumberExtensions.toFixed(moveTo.y, precision) : NumberExtensions.toString(moveTo.y);
                        result = string.Concat(result, " ", "M", x, " ", y, " ");
                    }
                    else
                    {
                        if (command is ILinePathCommand)
                        {
                            ILinePathCommand line = (ILinePathCommand)command;
                            string x = useFixedPrecision == true ? NumberExtensions.toFixed(line.x, precision) : NumberExtensions.toString(line.x);
                            string y = useFixedPrecision == true ? NumberExtensions.toFixed(line.y, precision) : NumberExtensions.toString(line.y);
                            result = string.Concat(result, " ", "L", x, " ", y);
                        }
                        else
                        {
                            if (command is ICubicCurvePathCommand)
                            {
                                ICubicCurvePathCommand cubic = (ICubicCurvePathCommand)command;
                                string cpx1 = useFixedPrecision == true ? NumberExtensions.toFixed(cubic.cpx1, precision) : NumberExtensions.toString(cubic.cpx1);
                                string cpy1 = useFixedPrecision == true ? NumberExtensions.toFixed(cubic.cpy1, precision) : NumberExtensions.toString(cubic.cpy1);
                                string cpx2 = useFixedPrecision == true ? NumberExtensions.toFixed(cubic.cpx2, precision) : NumberExtensions.toString(cubic.cpx2);
                                string cpy2 = useFixedPrecision == true ? NumberExtensions.toFixed(cubic.cpy2, precision) : NumberExtensions.toString(cubic.cpy2);
                                string x = useFixedPrecision == true ? NumberExtensions.toFixed(cubic.x, precision) : NumberExtensions.toString(cubic.x);
                                string y = useFixedPrecision == true ? NumberExtensions.toFixed(cubic.y, precision) : NumberExtensions.toString(cubic.y);
                                result = string.Concat(result, " ", "C", cpx1, " ", cpy1, " ", cpx2, " ", cpy2, " ", x, " ", y);
                            }
                            else
                            {
                                if (command is IQuadraticCurvePathCommand)
                                {
                                    IQuadraticCurvePathCommand quadratic = (IQuadraticCurvePathCommand)command;
                                    string cpx = useFixedPrecision == true ? NumberExtensions.toFixed(quadratic.cpx, precision) : NumberExtensions.toString(quadratic.cpx);
                                    string cpy = useFixedPrecision == true ? NumberExtensions.toFixed(quadratic.cpy, precision) : NumberExtensions.toString(quadratic.cpy);
                                    string x = useFixedPrecision == true ? NumberExtensions.toFixed(quadratic.x, precision) : NumberExtensions.toString(quadratic.x);
                                    string y = useFixedPrecision == true ? NumberExtensions.toFixed(quadratic.y, precision) : NumberExtensions.toString(quadratic.y);
                                    result = string.Concat(result, " ", "Q", cpx, " ", cpy, " ", x, " ", y, " ");
                                }
                                else
                                {
                                    if (command is ISvgArcPathCommand)
                                    {
                                        ISvgArcPathCommand svgArc = (ISvgArcPathCommand)command;
                                        string rx = useFixedPrecision == true ? NumberExtensions.toFixed(svgArc.rx, precision) : NumberExtensions.toString(svgArc.rx);
                                        string ry = useFixedPrecision == true ? NumberExtensions.toFixed(svgArc.ry, precision) : NumberExtensions.toString(svgArc.ry);
                                        string rotation = useFixedPrecision == true ? NumberExtensions.toFixed(svgArc.rotation, precision) : NumberExtensions.toString(svgArc.rotation);
                                        string x = useFixedPrecision == true ? NumberExtensions.toFixed(svgArc.x, precision) : NumberExtensions.toString(svgArc.x);
                                        string y = useFixedPrecision == true ? NumberExtensions.toFixed(svgArc.y, precision) : NumberExtensions.toString(svgArc.y);
                                        // The two flags are ints written with ToString, so they
                                        // appear as plain digits between the rotation and the
                                        // endpoint.
                                        result = string.Concat(result, " ", "A", rx, " ", ry, " ", rotation, " ", svgArc.largeArcFlag.ToString(), " ", svgArc.sweepFlag.ToString(), " ", x, " ", y);
                                    }
                                    else
                                    {
                                        if (command is ICanvasArcPathCommand)
                                        {
                                            ICanvasArcPathCommand canvasArc = (ICanvasArcPathCommand)command;
                                            var m_rad_x = canvasArc.rx;
                                            var m_rad_y = canvasArc.ry;
                                            // Canvas arcs have no SVG letter of their own, so they
                                            // are written as an A segment using the same rules as
                                            // _toSvgArcPathCommand: the large-arc flag is 1 only
                                            // when |sweepAngle| exceeds π, and the sweep flag is 0
                                            // only for a negative sweep.
                                            var m_big_arc = global::System.Math.Abs(canvasArc.sweepAngle) > global::System.Math.PI ? 1 : 0;
                                            var m_sweep = canvasArc.sweepAngle < 0 ? 0 : 1;
                                            var m_ex = canvasArc.cx + canvasArc.rx * global::System.Math.Cos(canvasArc.startAngle + canvasArc.sweepAngle);
                                            var m_ey = canvasArc.cy + canvasArc.ry * global::System.Math.Sin(canvasArc.startAngle + canvasArc.sweepAngle);
                                            var radiusX = useFixedPrecision == true ? NumberExtensions.toFixed(m_rad_x, precision) : NumberExtensions.toString(m_rad_x);
                                            var radiusY = useFixedPrecision == true ? NumberExtensions.toFixed(m_rad_y, precision) : NumberExtensions.toString(m_rad_y);
                                            var endX = useFixedPrecision == true ? NumberExtensions.toFixed(m_ex, precision) : NumberExtensions.toString(m_ex);
                                            var endY = useFixedPrecision == true ? NumberExtensions.toFixed(m_ey, precision) : NumberExtensions.toString(m_ey);
                                            var rotation = useFixedPrecision == true ? NumberExtensions.toFixed(canvasArc.rotation, precision) : NumberExtensions.toString(canvasArc.rotation);
                                            result = string.Concat(result, " ", "A", radiusX, " ", radiusY, " ", rotation, " ", m_big_arc.ToString(), " ", m_sweep.ToString(), " ", endX, " ", endY);
                                        }
                                        else
                                        {
                                            // Close commands emit Z; a command of any other type
                                            // falls through every branch and adds nothing to the
                                            // result.
                                            if (command is ClosePathCommand)
                                            {
                                                result = string.Concat(result, " ", "Z");
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
            return result;
        }

        /// <summary>
        /// Transforms pathCommand (only path.ARC_TO variation of the command) to path.CANVAS_ARC_TO
        /// variation.
        /// </summary>
        /// <remarks>
        /// Calculates the center point (cx, cy) of the arc.
        /// </remarks>
        public static ICanvasArcPathCommand _toCanvasArcPathCommand(IArcPathCommandBase command, double startX, double startY)
        {
            // An arc that is already in center form is returned as the same instance, and startX
            // and startY are ignored.
            if (command is ICanvasArcPathCommand)
            {
                return (ICanvasArcPathCommand)command;
            }
            // Any command other than the two arc forms reaches this cast and throws
            // InvalidCastException.
            ISvgArcPathCommand svgArc = (ISvgArcPathCommand)command;
            double m_rad_x = svgArc.rx;
            double m_rad_y = svgArc.ry;
            double m_rotation = svgArc.rotation;
            int largeArcFlag = svgArc.largeArcFlag;
            int sweepFlag = svgArc.sweepFlag;
            double endX = svgArc.x;
            double endY = svgArc.y;
            // Rotates half the start-to-end difference by minus the rotation into the ellipse's
            // own axes; Cos and Sin take the rotation in radians, and these axis coordinates drive
            // every later step.
            double _cx1 = global::System.Math.Cos(m_rotation) * (startX - endX) / 2D + global::System.Math.Sin(m_rotation) * (startY - endY) / 2D;
            double _cy1 = -global::System.Math.Sin(m_rotation) * (startX - endX) / 2D + global::System.Math.Cos(m_rotation) * (startY - endY) / 2D;
            // A sum above 1 means the radii are too small to span the two points, so both radii
            // are scaled by its square root until the ellipse just reaches them; for example start
            // (0,0), end (40,0) and radii 10 give _cx1 = -20, a sum of 4 and radii of 20.
            double radiiScale = (_cx1 * _cx1) / (m_rad_x * m_rad_x) + (_cy1 * _cy1) / (m_rad_y * m_rad_y);
            if (radiiScale > 1D)
            {
                m_rad_x *= global::System.Math.Sqrt(radiiScale);
                m_rad_y *= global::System.Math.Sqrt(radiiScale);
            }
            // This is the factor that moves the center away from the chord's midpoint, and its
            // sign picks one of the two possible centers: it is negative when the two flags are
            // equal.
            double s1 = (largeArcFlag == sweepFlag ? -1 : 1) * global::System.Math.Sqrt(
              ((m_rad_x * m_rad_x) * (m_rad_y * m_rad_y) -
                (m_rad_x * m_rad_x) * (_cy1 * _cy1) -
                (m_rad_y * m_rad_y) * (_cx1 * _cx1)) /
                ((m_rad_x * m_rad_x) * (_cy1 * _cy1) +
                 (m_rad_y * m_rad_y) * (_cx1 * _cx1)));

            // After scaling, rounding can leave the value under the root slightly negative, and
            // equal start and end points make it 0/0; both give NaN, so it is set to 0, which puts
            // the center at the midpoint.
            if (double.IsNaN(s1)) s1 = 0;

            double _cx = s1 * m_rad_x * _cy1 / m_rad_y;
            double _cy = s1 * -m_rad_y * _cx1 / m_rad_x;
            // The center is computed in the ellipse's axes and then rotated back and shifted by
            // the midpoint; for start (0,0), end (20,0), radii 10 and flags 0 and 1, _cx1 is -10,
            // _cy1 is 0, s1 is 0 and the center is (10,0).
            double _center_x = (startX + endX) / 2D + global::System.Math.Cos(m_rotation) * _cx - global::System.Math.Sin(m_rotation) * _cy;
            double _center_y = (startY + endY) / 2D + global::System.Math.Sin(m_rotation) * _cx + global::System.Math.Cos(m_rotation) * _cy;
            // The start angle is measured from the x axis to the unit vector that points from the
            // center to the start; in the example that vector is (-1,0), which gives π.
            double _start_angle = GetVectorAngle(new List<double> { 1, 0 }, new List<double> { (_cx1 - _cx) / m_rad_x, (_cy1 - _cy) / m_rad_y });

            List<double> _rotated_vector = new List<double> { (_cx1 - _cx) / m_rad_x, (_cy1 - _cy) / m_rad_y };

            List<double> _opposite_vector = new List<double> { (-_cx1 - _cx) / m_rad_x, (-_cy1 - _cy) / m_rad_y };
            // The extent is the signed angle from the start vector to the end vector; the end lies
            // at (-_cx1, -_cy1) in the ellipse's axes.
            double _angle_extent = GetVectorAngle(_rotated_vector, _opposite_vector);
            // Rounding can push the cosine just outside [-1, 1], where Acos returns NaN, so these
            // checks replace the result with π or 0; in the example the vectors (-1,0) and (1,0)
            // give exactly -1, so the extent is π.
            if (GetVectorCosine(_rotated_vector, _opposite_vector) <= -1D) _angle_extent = global::System.Math.PI;
            if (GetVectorCosine(_rotated_vector, _opposite_vector) >= 1D) _angle_extent = 0D;
            // Makes the extent's sign agree with the sweep flag, negative for 0 and positive for
            // 1, by adding or subtracting one full turn.
            if (sweepFlag == 0 && _angle_extent > 0D) _angle_extent -= 2D * global::System.Math.PI;
            if (sweepFlag == 1 && _angle_extent < 0D) _angle_extent += 2D * global::System.Math.PI;

            //According to http://www.w3.org/TR/SVG/implnote.html#ArcOutOfRangeParameters
            //In canvas, we use a counterclockwise param to perform that operation
            //So we just swap the default SVG 0 and 1 values to change the sweep param to anticlockwise.
            int m_sweep_flag_converted = 1 - sweepFlag;

            // The result carries the possibly enlarged radii rather than the input radii, together
            // with the center, the start angle, the signed extent and the flipped flag.
            return new ArcCommand(m_rad_x, m_rad_y, m_rotation, _center_x, _center_y, _start_angle, _angle_extent, m_sweep_flag_converted);
        }

        /// <summary>
        /// Transforms pathCommand (only path.CANVAS_ARC_TO variation of the command) to path.ARC_TO
        /// variation.
        /// </summary>
        /// <returns>
        /// The path command object.
        ///
        /// This conversion is required because some environments don't support path.CANVAS_ARC_TO variation.
        /// </returns>
        public static ISvgArcPathCommand _toSvgArcPathCommand(IArcPathCommandBase command)
        {
            if (command is ISvgArcPathCommand)
            {
                // An arc that is already in SVG form is returned as the same instance; any other
                // non-canvas command fails the cast below with InvalidCastException.
                return (ISvgArcPathCommand)command;
            }
            ICanvasArcPathCommand canvasArc = (ICanvasArcPathCommand)command;
            var centerX = canvasArc.cx;
            var centerY = canvasArc.cy;
            var radiusX = canvasArc.rx;
            var radiusY = canvasArc.ry;
            var rotation = canvasArc.rotation;
            var startAngle = canvasArc.startAngle;
            var sweepAngle = canvasArc.sweepAngle;
            var m_rad_x = radiusX;
            var m_rad_y = radiusY;
            var m_rotation = rotation;
            // For example a sweep of π/2 gives flags 0 and 1, and a sweep of -3π/2 gives 1 and 0.
            var m_big_arc_flag = global::System.Math.Abs(sweepAngle) > global::System.Math.PI ? 1 : 0;
            var m_sweep_flag = sweepAngle < 0 ? 0 : 1;
            // The SVG form stores only the endpoint because its start is the current pen position,
            // so the end is placed on the ellipse at startAngle + sweepAngle.
            var m_ex = centerX + radiusX * global::System.Math.Cos(startAngle + sweepAngle);
            var m_ey = centerY + radiusY * global::System.Math.Sin(startAngle + sweepAngle);
            return new EllipticalArcCommand(m_rad_x, m_rad_y, m_rotation, m_big_arc_flag, m_sweep_flag, m_ex, m_ey);
        }

        private static double GetVectorAngle(List<double> first, List<double> second)
        {
            // Acos gives an unsigned angle in [0, π], and the sign of the cross product
            // first.x·second.y − first.y·second.x makes it negative when that product is negative,
            // so the result lies in (−π, π].
            return (ArrayExtensions.Get(first, 0) * ArrayExtensions.Get(second, 1) < ArrayExtensions.Get(first, 1) * ArrayExtensions.Get(second, 0) ? -1 : 1) * global::System.Math.Acos(GetVectorCosine(first, second));
        }

        private static double GetVectorCosine(List<double> first, List<double> second)
        {
            // Cosine is the dot product divided by both lengths; a zero-length vector makes the
            // divisor 0, so the result is NaN or infinite rather than an exception.
            return (ArrayExtensions.Get(first, 0) * ArrayExtensions.Get(second, 0) + ArrayExtensions.Get(first, 1) * ArrayExtensions.Get(second, 1)) / (GetVectorLength(first) * GetVectorLength(second));
        }

        private static double GetVectorLength(List<double> vector)
        {
            // Euclidean length of the first two entries only; any further entries in the list are
            // ignored.
            return global::System.Math.Sqrt(
              global::System.Math.Pow(ArrayExtensions.Get(vector, 0), 2D) +
              global::System.Math.Pow(ArrayExtensions.Get(vector, 1), 2D));
        }
    }
}
