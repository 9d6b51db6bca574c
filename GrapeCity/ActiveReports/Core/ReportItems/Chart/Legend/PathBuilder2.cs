/*
 * Builds path objects for chart legend shapes. A path comes from a textual path expression that
 * must parse, from a ready command list, or from geometry: a rectangle, an arc or a donut segment.
 * The geometry methods take the shared default command builder, collect move, line, arc and close
 * commands in order, and pass the list to the static default instance. That instance is itself a
 * PathBuilder2, so every geometry path ends up wrapped by _buildPath.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PathBuilder2 : IPathBuilder
	{
		public IPath _buildPathFromExpression(string a)
		{
			// An invalid or null expression yields null rather than an exception, so callers must
			// check the result.
			if (IsValidPathExpression(a))
			{
				return new PathDataExpression(a);
			}
			return null;
		}

		public IPath _buildPath(global::System.Collections.Generic.List<IPathCommand> a = null)
		{
			return new PathData2(a);
		}

		/// <summary>
		/// The corners are joined in argument order, a to b to c to d, and then closed. The points
		/// need not form a true rectangle.
		/// </summary>
		public IPath _buildRectangle(IPoint2 a, IPoint2 b, IPoint2 c, IPoint2 d)
		{
			IPathCommandBuilder defaultPathCommandBuilder = PathCommandBuilder._defaultPathCommandBuilder;
			global::System.Collections.Generic.List<IPathCommand> list = new global::System.Collections.Generic.List<IPathCommand>();
			ArrayExtensions.Append(list, new IPathCommand[] { defaultPathCommandBuilder._buildMoveToPathCommand(a.x, a.y, false, 0.0, 0.0) });
			ArrayExtensions.Append(list, new IPathCommand[] { defaultPathCommandBuilder._buildLineToPathCommand(b.x, b.y, false, 0.0, 0.0) });
			ArrayExtensions.Append(list, new IPathCommand[] { defaultPathCommandBuilder._buildLineToPathCommand(c.x, c.y, false, 0.0, 0.0) });
			ArrayExtensions.Append(list, new IPathCommand[] { defaultPathCommandBuilder._buildLineToPathCommand(d.x, d.y, false, 0.0, 0.0) });
			ArrayExtensions.Append(list, new IPathCommand[] { defaultPathCommandBuilder._buildClosePathCommand() });
			return _defaultPathBuilder._buildPath(list);
		}

		public IPath _buildArc(double a, double b, double c, double d, double e)
		{
			bool isFullCircle = false;
			// Sweeps of 2π or more, or within 1e-9 of it, are clamped to 2π minus 1e-9. This keeps
			// the end point just short of the start, and the path is then closed explicitly.
			if (e >= HashHelper.TwoPi || MathHelper.abs((double?)(e - HashHelper.TwoPi)) <= 1E-09)
			{
				isFullCircle = true;
				e = HashHelper.TwoPi - 1E-09;
			}
			IPathCommandBuilder defaultPathCommandBuilder = PathCommandBuilder._defaultPathCommandBuilder;
			global::System.Collections.Generic.List<IPathCommand> list = new global::System.Collections.Generic.List<IPathCommand>();
			// The start point is on the circle at angle d. For example, centre (10,20), radius 5
			// and angle 0 give (15,20).
			double x = a + c * MathHelper.cos(d);
			double y = b + c * MathHelper.sin(d);
			ArrayExtensions.Append(list, new IPathCommand[] { defaultPathCommandBuilder._buildMoveToPathCommand(x, y, false, 0.0, 0.0) });
			double radius = c;
			// With a zero radius the path holds only the move, a single point.
			if (radius != 0.0)
			{
				// A negative sweep sets the flag to 1, marking the arc as drawn the other way.
				int sweepFlag = e < 0.0 ? 1 : 0;
				ArrayExtensions.Append(list, new IPathCommand[] { defaultPathCommandBuilder._buildCanvasArcToPathCommand(radius, radius, 0.0, a, b, d, e, sweepFlag) });
			}
			if (isFullCircle)
			{
				ArrayExtensions.Append(list, new IPathCommand[] { defaultPathCommandBuilder._buildClosePathCommand() });
			}
			return _defaultPathBuilder._buildPath(list);
		}

		public IPath _buildDonutSegment(double a, double b, double c, double d, double e, double f)
		{
			bool isFullCircle = false;
			// The same full-circle clamp as in _buildArc is applied to the sweep f.
			if (f >= HashHelper.TwoPi || MathHelper.abs((double?)(f - HashHelper.TwoPi)) <= 1E-09)
			{
				isFullCircle = true;
				f = HashHelper.TwoPi - 1E-09;
			}
			double endAngle = e + f;
			IPathCommandBuilder defaultPathCommandBuilder = PathCommandBuilder._defaultPathCommandBuilder;
			global::System.Collections.Generic.List<IPathCommand> list = new global::System.Collections.Generic.List<IPathCommand>();
			IPoint2 point = GeometryFactory.buildPoint(a, b);
			point.x += c * MathHelper.cos(e);
			point.y += c * MathHelper.sin(e);
			ArrayExtensions.Append(list, new IPathCommand[] { defaultPathCommandBuilder._buildMoveToPathCommand(point.x, point.y, false, 0.0, 0.0) });
			double outerRadius = c;
			if (outerRadius != 0.0)
			{
				int sweepFlag = f < 0.0 ? 1 : 0;
				ArrayExtensions.Append(list, new IPathCommand[] { defaultPathCommandBuilder._buildCanvasArcToPathCommand(outerRadius, outerRadius, 0.0, a, b, e, f, sweepFlag) });
			}
			// The inner edge is drawn only when the inner radius differs from the outer one.
			// Otherwise the shape is a plain outer arc.
			if (c != d)
			{
				IPoint2 innerPoint = GeometryFactory.buildPoint(a, b);
				innerPoint.x += d * MathHelper.cos(endAngle);
				innerPoint.y += d * MathHelper.sin(endAngle);
				// For a full ring, the inner circle starts a new subpath instead of a connecting
				// line, so no radial seam is drawn. For example, e=0 and f=π/2 put the inner start
				// near (a, b+d).
				if (isFullCircle)
				{
					ArrayExtensions.Append(list, new IPathCommand[] { defaultPathCommandBuilder._buildMoveToPathCommand(innerPoint.x, innerPoint.y, false, 0.0, 0.0) });
				}
				else
				{
					ArrayExtensions.Append(list, new IPathCommand[] { defaultPathCommandBuilder._buildLineToPathCommand(innerPoint.x, innerPoint.y, false, 0.0, 0.0) });
				}
				double innerRadius = d;
				if (innerRadius != 0.0)
				{
					// The inner arc runs back from endAngle by -f, so its flag is the opposite of
					// the outer one.
					int innerSweepFlag = -f < 0.0 ? 1 : 0;
					ArrayExtensions.Append(list, new IPathCommand[] { defaultPathCommandBuilder._buildCanvasArcToPathCommand(innerRadius, innerRadius, 0.0, a, b, endAngle, -f, innerSweepFlag) });
				}
				// A full ring gets no close command, while a partial segment is closed back to its
				// outer start.
				if (!isFullCircle)
				{
					ArrayExtensions.Append(list, new IPathCommand[] { defaultPathCommandBuilder._buildClosePathCommand() });
				}
			}
			else if (isFullCircle)
			{
				ArrayExtensions.Append(list, new IPathCommand[] { defaultPathCommandBuilder._buildClosePathCommand() });
			}
			return _defaultPathBuilder._buildPath(list);
		}

		/// <summary>
		/// Returns false for null input, for a parse that throws, and for a null or empty command
		/// list.
		/// </summary>
		private bool IsValidPathExpression(string a)
		{
			if (a == null)
			{
				return false;
			}
			try
			{
				global::System.Collections.Generic.List<IPathCommand> commands = PathCommandBuilder._defaultPathCommandBuilder._buildPathCommands(a);
				if (commands == null || commands.Count == 0)
				{
					return false;
				}
			}
			catch
			{
				return false;
			}
			return true;
		}

		public static readonly IPathBuilder _defaultPathBuilder = new PathBuilder2();
	}
}
