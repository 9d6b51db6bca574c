/*
 * Draws a legend symbol as an ellipse centred in its layout box. Layout computes a size unit from
 * the box and builds the ellipse once. Rendering then clears the shape's style and reapplies a
 * fresh one before drawing. The style comes from the inherited symbol style builder, with its
 * stroke width passed through MathHelper.min together with a limit based on the size.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class LegendSymbolRenderer : LegendSymbolView
	{
		private double _symbolSize;
		private IEllipseShape _symbol;

		public LegendSymbolRenderer(ILegendItemView symbol, ILegendSymbolStyleBuilder styleBuilder)
			: base(symbol, null, styleBuilder)
		{
		}

		protected override void OnLayoutComplete(IChartRenderer renderer, IRectangle box, IRenderContext context)
		{
			var currentCenter = box.center;

			// The unit is the smaller box side divided by 24; a 240×120 box gives min(10, 5) = 5.
			_symbolSize = Math.Min(box.width / 24.0, box.height / 24.0);
			// The width and height arguments are 20 units each, 100 for that 5-unit box. The style
			// is built after _symbolSize is set, so its stroke limit uses the new size.
			_symbol = new EllipseShape2(currentCenter.x, currentCenter.y, _symbolSize * 20.0, _symbolSize * 20.0, _createStyle(context), null, null);
		}

		/// <summary>
		/// Nothing is drawn until OnLayoutComplete has created _symbol.
		/// </summary>
		public override void _render(IChartRenderer g, IRenderContext context)
		{
			if (_symbol != null)
			{
				_applyStyles(_symbol._getStyle(), context);
				_symbol.Draw(g);
			}
		}

		private IStyle2 _createStyle(IRenderContext context)
		{
			var style = symbolStyleBuilder._buildLegendSymbolStyle(this, context, false);
			// The candidates are 1.5 units (7.5 for a 5-unit symbol) and the builder's own width,
			// which may be null.
			style.strokeWidth = MathHelper.min(new double?[] { _symbolSize * 1.5, style.strokeWidth });
			return style;
		}

		/// <summary>
		/// The style is cleared first so that properties missing from the new style do not carry
		/// over from the previous render.
		/// </summary>
		private void _applyStyles(IStyle2 style, IRenderContext context)
		{
			StyleBuilder._clearStyle(style);
			StyleBuilder._applyStyle(style, _createStyle(context));
		}
	}
}
