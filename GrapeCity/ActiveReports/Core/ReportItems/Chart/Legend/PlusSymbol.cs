/*
 * Draws a plus-shaped legend symbol as two separate line segments on top of the styling that
 * StyledSymbol renders. PlusSymbolDefinition.createSymbol builds the two polylines already
 * positioned around the box centre. render draws each line between its first two points using the
 * symbol's matrix, inside a transform scope that it opens and restores.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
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
	/// Plus symbol implementation.
	/// </summary>
	internal class PlusSymbol : StyledSymbol, IPlusSymbolSet, ISymbol
	{
		/// <summary>
		/// Plus sign vertical line resent main part of plus sign.
		/// </summary>
		public IPolylineShape2 plusLine1
		{
			get
			{
				return this.plusLine1Value;
			}
			private set
			{
				this.plusLine1Value = value;
			}
		}

		/// <summary>
		/// Backing field for plusLine1. Only the constructor sets it, and render reads it.
		/// </summary>
		private IPolylineShape2 plusLine1Value;

		/// <summary>
		/// Plus sign horizontal line resent secondary part of plus sign.
		/// </summary>
		public IPolylineShape2 plusLine2
		{
			get
			{
				return this.plusLine2Value;
			}
			private set
			{
				this.plusLine2Value = value;
			}
		}

		private IPolylineShape2 plusLine2Value;

		/// <summary>
		/// Construction
		/// </summary>
		public PlusSymbol(IPolylineShape2 plusLine1, IPolylineShape2 plusLine2, IStyle2 style, ITransformMatrix transform, IRectangle layoutRectangle) : base(style, transform, layoutRectangle)
		{
			this.plusLine1 = plusLine1;
			this.plusLine2 = plusLine2;
		}

		/// <summary>
		/// Render method for IRenderable interface.
		/// </summary>
		public override void render(IChartRenderer ctx, IRenderContext state)
		{
			// Opens a transform scope that the restoreTransform call at the end closes. The two
			// calls must stay paired, so any early return added here has to restore first.
			ctx.beginTransform();

			// The base styling is rendered before the lines, so the lines are drawn over it.
			base.render(ctx, state);

			// Only the first two points of each polyline are drawn. A line with fewer than two
			// points is skipped rather than indexed out of range.
			if (plusLine1.points.Count >= 2)
			{
				var startPoint = plusLine1.points[0];
				var endPoint = plusLine1.points[1];
				ctx.drawLine(startPoint.x, startPoint.y, endPoint.x, endPoint.y, null, this.matrix);
			}

			if (plusLine2.points.Count >= 2)
			{
				var startPoint = plusLine2.points[0];
				var endPoint = plusLine2.points[1];
				ctx.drawLine(startPoint.x, startPoint.y, endPoint.x, endPoint.y, null, this.matrix);
			}

			ctx.restoreTransform();
		}
	}
}
