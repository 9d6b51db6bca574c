/*
 * Draws a line annotation as a filled pointer rather than a plain line. The tip sits endOffset
 * back from the end point, and the tail is built around the start point at distance width along
 * the perpendicular and the reversed direction. BuildPath traces the tip, one side of the tail, a
 * quadratic curve to the point behind start, a smooth curve to the other side, and then closes the
 * shape. _getBoundingRectangle repeats the same point calculations. Both methods use 8 for a null
 * or zero endOffset and return null when start and end coincide.
 */
using System.Collections.Generic;
using System.Linq;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointerLineAnnotation : LineAnnotation
  {
    /// <summary>
    /// Null means unset, and the getter then reports 8.
    /// </summary>
    private double? widthValue;

    public double width
		{
			get { return widthValue.HasValue ? widthValue.Value : 8; }
			// NaN, zero and negative values are ignored and the previous width is kept, e.g.
			// setting -3 after 5 leaves 5.
			set
			{
				if (!double.IsNaN(value) && value > 0)
					widthValue = value;
			}
		}

        public double? endOffset
		{
			get { return endOffsetValue; }
			set { endOffsetValue = value; }
		}
        private double? endOffsetValue;

        public PointerLineAnnotation(double? width = null, double? endOffset = null)
		{
			// Only a supplied width goes through the setter, so an invalid width is dropped and
			// the default 8 remains; endOffset is stored exactly as given.
			if (width.HasValue) this.width = width.Value;
			this.endOffset = endOffset;
		}

		private IPath BuildPath(IPoint2 start, IPoint2 end, double? endOffset)
		{
            double _width;
            List<IPathCommand> commands;
            IQuadraticCurvePathCommand arrow;
            IPathCommandBuilder commandBuilder;
            Vector2D tip, side1, control, back, side2, direction2;

            Vector2D direction = VectorFactory._buildVector(end.x - start.x, end.y - start.y);

            // Null and 0 both become 8, so a zero offset never puts the tip exactly on the end
            // point.
            endOffset = endOffset == null || endOffset == 0 ? (double?)8 : endOffset;

            if (start.equalsWith(end))
                return null;
            else
                direction2 = VectorFactory._buildVector(direction.Y, -direction.X);

            _width = width;

            commands = new List<IPathCommand>();

            commandBuilder = PathCommandBuilder._defaultPathCommandBuilder;

            tip = PointCalculator._endPoint(end.x, end.y, direction._reverse(), endOffset.Value);
            ArrayExtensions.Append(commands, new IPathCommand[] { commandBuilder._buildMoveToPathCommand(tip.X, tip.Y, false, 0, 0) });

            side1 = PointCalculator._endPoint(start.x, start.y, direction2, _width);
            ArrayExtensions.Append(commands, new IPathCommand[] { commandBuilder._buildLineToPathCommand(side1.X, side1.Y, false, 0, 0) });

            // The curve's control point is side1 pushed back by width, and the curve ends at back,
            // the point behind start. The smooth curve that follows receives this curve and the
            // current pen position, from which it takes its control point.
            control = PointCalculator._endPoint(side1.X, side1.Y, direction._reverse(), _width);
            back = PointCalculator._endPoint(start.x, start.y, direction._reverse(), _width);
            arrow = commandBuilder._buildQuadraticCurveToPathCommand(control.X, control.Y, back.X, back.Y, false, 0, 0);
            ArrayExtensions.Append(commands, new IPathCommand[] { arrow });

            side2 = PointCalculator._endPoint(start.x, start.y, direction2._reverse(), _width);
            ArrayExtensions.Append(commands, new IPathCommand[] { commandBuilder._buildSmoothQuadraticCurveToPathCommand(side2.X, side2.Y, arrow, PathCommandUtil._getPathCommandsCurrentX(commands), PathCommandUtil._getPathCommandsCurrentY(commands), false) });

            ArrayExtensions.Append(commands, new IPathCommand[] { commandBuilder._buildClosePathCommand() });

            return PathBuilder2._defaultPathBuilder._buildPath(commands);
		}

		protected override void RenderContent(IChartRenderer renderer, IRenderContext context)
		{
			var transform = _getLineTransformInfo();

			if (transform == null)
				return;

			var start = transform._getStart();
			var end = transform._getEnd();

			if (start != null && end != null)
			{
				// The property value is passed as is; the null and zero fallback happens inside
				// BuildPath.
				var data = BuildPath(start, end, endOffset);

				if (data != null)
					renderer.drawPath(data, PathFillType.NonZero, LineCap.Flat, LineJoin.Miter, null, null);
			}
		}

        public override IRectangle _getBoundingRectangle()
		{
			var transform = _getLineTransformInfo();

			if (transform == null)
				return null;

			var start = transform._getStart();
			var end = transform._getEnd();
			if (start != null && end != null)
			{
				if (start.equalsWith(end))
					return null;

				var direction = VectorFactory._buildVector(end.x - start.x, end.y - start.y);
				// Same fallback as BuildPath. The four points below match its tip, side1, back and
				// side2, and the curve's control point is not among them.
				var endOffset = this.endOffset == null || this.endOffset == 0 ? 8 : this.endOffset.Value;
				Vector2D direction2 = VectorFactory._buildVector(direction.Y, -direction.X);
				double _width = width;

				var p = new List<Vector2D>
																	{
																		PointCalculator._endPoint(end.x, end.y, direction._reverse(), endOffset),
																		PointCalculator._endPoint(start.x, start.y, direction2, _width),
																		PointCalculator._endPoint(start.x, start.y, direction._reverse(), _width),
																		PointCalculator._endPoint(start.x, start.y, direction2._reverse(), _width)
																	};
				var x = ArrayExtensions.Map(p, t => t.X);
				var y = ArrayExtensions.Map(p, t => t.Y);

				// The box spans the extreme coordinates, e.g. x values 2, 5 and 9 give left 2 and
				// width 7.
				var left = x.Min();
				var top = y.Min();
				var boxWidth = x.Max() - left;
				var boxHeight = y.Max() - top;

				return GeometryFactory.buildRectangle(left, top, boxWidth, boxHeight);
			}

			return null;
		}
	}
}
