/*
 * Draws a triangle legend symbol. After the base styling is rendered, the polygon's points are
 * split into parallel x and y lists. These are drawn as one polygon with the symbol's matrix,
 * inside a transform scope that is opened before the drawing and restored after it.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System.Linq;

	using GrapeCity.DataVisualization.Scripting;
	using GrapeCity.DataVisualization.Chart;
	using GrapeCity.DataVisualization.Drawing;
	using GrapeCity.DataVisualization.Chart.Components;
	using GrapeCity.DataVisualization.Chart.Components.Shapes;
	using GrapeCity.DataVisualization.Chart.Geometry;
	using GrapeCity.DataVisualization.Chart.Geometry.Styles;
	using GrapeCity.Rdl.Compiler.Expressions;
	using GrapeCity.Rdl.Nodes;
	using ea = GrapeCity.DataVisualization.Chart;
	using ov = GrapeCity.DataVisualization.Chart.Components.Shapes;

	/// <summary>
	/// Triangle polygon.
	/// </summary>
	internal class TriangleSymbol : StyledSymbol, ITriangleSymbolSet, ISymbol
	{
		/// <summary>
		/// Triangle
		/// </summary>
		public IPolygonShape triangle
		{
			get
			{
				return this.triangleValue;
			}
			private set
			{
				this.triangleValue = value;
			}
		}

		private IPolygonShape triangleValue;

		/// <summary>
		/// Construction
		/// </summary>
		public TriangleSymbol(IPolygonShape triangle, IStyle2 style, ITransformMatrix transform, IRectangle layoutRectangle) : base(style, transform, layoutRectangle)
		{
			this.triangle = triangle;
		}

		/// <summary>
		/// Inherited from IRenderable.
		/// </summary>
		public override void render(IChartRenderer ctx, IRenderContext state)
		{
			ctx.beginTransform();

			base.render(ctx, state);

			// Both lists come from the same point sequence in the same order, so index i in each
			// list belongs to the same vertex. Every point is passed, not just three.
			var xvalues = ArrayExtensions.Map(triangle.points, p => p.x);
			var yvalues = ArrayExtensions.Map(triangle.points, p => p.y);

			ctx.drawPolygon(xvalues, yvalues, null, this.matrix);

			// Closes the scope opened at the start. Keep the pair balanced if drawing code is
			// added.
			ctx.restoreTransform();
		}
	}
}
