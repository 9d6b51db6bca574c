/*
 * Derives a legend swatch style from a reference line's style. The stroke colour becomes both fill
 * and stroke, the dash pattern is copied over, and the width is copied or defaults to 1.0. Each
 * call returns a new style.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{

	internal class LegendSymbolStyleBuilder2 : ILegendSymbolStyleBuilder
	{
		private readonly IStyle2 lineStyle;
		public LegendSymbolStyleBuilder2(IStyle2 style)
		{
			lineStyle = style;
		}

		public IStyle2 _buildLegendSymbolStyle(ILegendSymbolView symbolView, IRenderContext context, bool flag)
		{
			IStyle2 style = StyleBuilder._buildStyle(null, null, null, null, null, null);

			if (lineStyle.stroke != null)
			{
				// Fill takes the stroke colour as well, so a filled symbol and its outline match
				// the line.
				style.fill = lineStyle.stroke;
				style.stroke = lineStyle.stroke;
			}

			if (lineStyle.strokeDasharray != null)
			{
				style.strokeDasharray = lineStyle.strokeDasharray;
			}

			double ? strokeWidth = lineStyle.strokeWidth;

			if (strokeWidth.HasValue)
			{
				style.strokeWidth = strokeWidth.Value;
			}
			else
			{
				style.strokeWidth = 1.0;
			}

			return style;
		}

	}
}
