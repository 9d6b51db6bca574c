/*
 * Draws a legend symbol from an arbitrary path and answers hit tests against that path. render
 * fills and strokes the path with the stored fill rule, then renders the base styling, inside a
 * paired transform scope. contains first defers to the base check. It then maps the point into
 * path coordinates and tests both the filled area and the stroke band.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using GrapeCity.DataVisualization.Scripting;
	using GrapeCity.DataVisualization.Chart;
	using GrapeCity.DataVisualization.Drawing;
	using GrapeCity.DataVisualization.Chart.Components;
	using GrapeCity.DataVisualization.Chart.Components.Shapes;
	using GrapeCity.DataVisualization.Chart.Geometry;
	using GrapeCity.DataVisualization.Chart.Geometry.Paths;
	using GrapeCity.DataVisualization.Chart.Geometry.Styles;
	using GrapeCity.DataVisualization.Options;
	using GrapeCity.Rdl.Compiler.Expressions;
	using GrapeCity.Rdl.Nodes;
	using ea = GrapeCity.DataVisualization.Chart;
	using ov = GrapeCity.DataVisualization.Chart.Components.Shapes;

	/// <summary>
	/// Symbol class for drawing a symbol based on a path.
	/// </summary>
	internal class ShapeResult : StyledSymbol, IPathSymbolSet, ISymbol
	{
		/// <summary>
		/// Path of this symbol.
		/// </summary>
		public IPath path
		{
			get
			{
				return this.pathValue;
			}
			private set
			{
				this.pathValue = value;
			}
		}

		private IPath pathValue;

		/// <summary>
		/// FillType property
		/// </summary>
		public PathFillType fillType
		{
			get
			{
				return this.fillTypeValue;
			}
			private set
			{
				this.fillTypeValue = value;
			}
		}

		private PathFillType fillTypeValue;

		/// <summary>
		/// construction
		/// </summary>
		public ShapeResult(IPath path, IStyle2 style, ITransformMatrix transform, IRectangle layoutRectangle, PathFillType fillType = PathFillType.Nonzero) : base(style, transform, layoutRectangle)
		{
			this.path = path;
			// fillType is Nonzero when the caller passes no fill type.
			this.fillType = fillType;
		}

		/// <summary>
		/// Render method for IRenderable interface.
		/// </summary>
		public override void render(IChartRenderer ctx, IRenderContext state)
		{
			ctx.beginTransform();

			// The path is drawn before the base styling, the reverse of the order PlusSymbol and
			// TriangleSymbol use. Butt caps and miter joins are fixed here.
			ctx.drawPath(this.path, this.fillType, LineCap.Butt, LineJoin.Miter, null, this.matrix);
			base.render(ctx, state);

			ctx.restoreTransform();
		}

		/// <summary>
		/// implements node location checking.
		/// </summary>
		public override bool contains(IPoint2 point)
		{
			// Points that fail the base check are rejected without any path math.
			if (base.contains(point) == true)
			{
				// Makes the point relative to the clip rectangle's top-left corner. For example,
				// (15, 25) with the clip at left 10, top 20 becomes (5, 5).
				IPoint2 localPoint = GeometryFactory.buildPoint(point.x - this.clipShape.left, point.y - this.clipShape.top);
				// A missing style, or a style with no stroke width, falls back to a width of 1.0
				// for the stroke test.
				var strokeWidth = 1.0;
				if (style != null)
				{
					if (style.strokeWidth.HasValue)
					{
						strokeWidth = (double)style.strokeWidth.Value;
					}
				}
				var bounds = PathBoundsBuilder._defaultPathBoundRectangleBuilder._buildPathBoundRectangle(path);
				// Divides the local coordinates by two entries of matrix.values and offsets them
				// by the left and top of the path bounds, which maps the point into the path's own
				// coordinates.
				IPoint2 pathPoint = GeometryFactory.buildPoint(localPoint.x / ArrayExtensions.Get(matrix.values, 0) + bounds.left, localPoint.y / ArrayExtensions.Get(matrix.values, EmbeddedArrays.GetInt(14)) + bounds.top);
				// A hit on either the filled interior or the stroke band counts, so thin or open
				// paths can still be picked.
				return PathContainment._contain(path, pathPoint.x, pathPoint.y) || PathContainment._containStroke(path, strokeWidth, pathPoint.x, pathPoint.y);
			}
			return false;
		}
	}
}
