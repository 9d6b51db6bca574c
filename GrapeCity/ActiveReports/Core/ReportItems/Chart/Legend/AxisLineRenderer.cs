/*
 * Lays out and draws the axis line for the owning label axis view. _layout places the line along
 * one edge of bounds: for a vertical axis, the right edge when the position is Left and the left
 * edge otherwise; for a horizontal axis, the top edge when Left and the bottom edge otherwise. It
 * also builds a clipping rectangle around the line and a LineShape. The draw override paints that
 * shape, so nothing is drawn until _layout has run, and _rectangle and _getWidth report the
 * geometry of the last layout.
 */
using GrapeCity.ActiveReports.Core;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.Core.Rdl;
using System;
using System.Drawing.Drawing2D;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class AxisLineRenderer : AxisRenderer<ILabelAxisView>, IClippableAxisLineView, IAxisLineWidthProvider, IView, IInterfaceQueryable, ILayoutable
	{
		private IPoint2 lineStart;
		private IPoint2 lineEnd;
		private double lineWidth;
		private IRectangle clippingRectangle;
		private ILineShape lineShape;
		public AxisLineRenderer (ILabelAxisView view)  : base(view)
		{
		}
		/// <summary>
		/// Returns the width stored by the last _layout, or 0 before any layout.
		/// </summary>
		public double _getWidth()
		{
			return lineWidth;
		}
		public IRectangle _getClippingRectangle()
		{
			return clippingRectangle;
		}
		public IRectangle _rectangle()
		{
			// Returns a band of lineWidth thickness centred on the line, but only for a vertical
			// or horizontal line. It returns null before layout or for a slanted line. For
			// example, a line from (10,0) to (10,50) with width 2 gives (9,0,2,50).
			if (lineStart == null || lineEnd == null)
			{
				return null;
			}
			if (lineStart.x == lineEnd.x)
			{
				double  left = lineStart.x - lineWidth * 0.5;
				double  top = Math.Min(lineStart.y, lineEnd.y);
				double  width = lineWidth;
				double  height = Math.Abs(lineEnd.y - lineStart.y);
				return GeometryFactory.buildRectangle(left, top, width, height);
			}
			if (lineStart.y == lineEnd.y)
			{
				double  left = Math.Min(lineStart.x, lineEnd.x);
				double  top = lineStart.y - lineWidth * 0.5;
				double  width = Math.Abs(lineStart.x - lineEnd.x);
				double  height = lineWidth;
				return GeometryFactory.buildRectangle(left, top, width, height);
			}
			return null;
		}
		public override void _layout (IChartRenderer renderer, IRectangle bounds, IRenderContext context)
		{
			var origin = GetOwner()._getAcutalOrigin();
			var definition = GetOwner()._getDefinition();
			var isLeft = GetOwner()._position() == boa.Left;
			var isVertical = definition._orientation == cmw.Vertical;
			// Without an actual origin the line is moved inward by half its width so the whole
			// stroke stays inside bounds. For example, with right edge 100 and width 4 the line
			// sits at 98. With an origin the line lies exactly on the edge.
			double  offset = origin != null ? 0 : _getAxisLineWidth();
			// A zero line width is clipped as width 1, which gives a half-unit clip band in the
			// branches below.
			var clipWidth = _getAxisLineWidth() == 0 ? 1 : _getAxisLineWidth();
			if (isVertical)
			{
				var lineX = isLeft ? bounds.right - offset * 0.5 : bounds.left + offset * 0.5;
				{
					lineStart = GeometryFactory.buildPoint(lineX, bounds.top);
					lineEnd = GeometryFactory.buildPoint(lineX, bounds.bottom);
				}
				{
					// For widths up to 1, the clip is a half-width band on the inner side of the
					// edge.
					var clipLeft = isLeft ? bounds.right - clipWidth * 0.5 : bounds.left;
					if (clipWidth > 1)
					{
						// For wider lines without an origin, the clip covers the full width inside
						// bounds, around the inset line. With an origin, the clip is centred on
						// the edge and extends half outside bounds.
						if (origin == null)
						{
							clipLeft = isLeft ? bounds.right - clipWidth : bounds.left;
						}
						else
						{
							clipLeft = isLeft ? bounds.right - clipWidth * 0.5 : bounds.left - clipWidth * 0.5;
						}
					}
					var clipTop = Math.Min(bounds.top, bounds.bottom);
					var clipRectWidth = clipWidth * 0.5;
					if (clipWidth > 1)
					{
						clipRectWidth = clipWidth;
					}
					var clipRectHeight = Math.Abs(bounds.top - bounds.bottom);
					clippingRectangle = GeometryFactory.buildRectangle(clipLeft, clipTop, clipRectWidth, clipRectHeight);
				}
			}
			else
			{
				var lineY = isLeft ? bounds.top + offset * 0.5 : bounds.bottom - offset * 0.5;
				{
					lineStart = GeometryFactory.buildPoint(bounds.left, lineY);
					lineEnd = GeometryFactory.buildPoint(bounds.right, lineY);
				}
				{
					var clipLeft = Math.Min(bounds.left, bounds.right);
					// Mirrors the vertical case on the y axis, with the top edge taking the place
					// of the right edge for a Left position.
					var clipTop = isLeft ? bounds.top : bounds.bottom - clipWidth * 0.5;
					if (clipWidth > 1)
					{
						if (origin == null)
						{
							clipTop = isLeft ? bounds.top : bounds.bottom - clipWidth;
						}
						else
						{
							clipTop = isLeft ? bounds.top - clipWidth * 0.5 : bounds.bottom - clipWidth * 0.5;
						}
					}
					var clipRectWidth = Math.Abs(bounds.left - bounds.right);
					var clipRectHeight = clipWidth * 0.5;
					if (clipWidth > 1)
					{
						clipRectHeight = clipWidth;
					}
					clippingRectangle = GeometryFactory.buildRectangle(clipLeft, clipTop, clipRectWidth, clipRectHeight);
				}
			}
			// The LineShape is rebuilt on every layout from the new end points and the current
			// axis line style.
			lineWidth = _getAxisLineWidth();
			lineShape = new LineShape(lineStart.x, lineStart.y, lineEnd.x, lineEnd.y, CreateAxisLineStyle(), null, null);
		}
		protected override void __nb50c70715eb4c08cb9cacfe3 (IChartRenderer renderer, IRenderContext context)
		{
			// Skips drawing until _layout has produced a shape.
			if (lineShape == null)
			{
				return;
			}
			lineShape.Draw(renderer);
		}
	}
}
