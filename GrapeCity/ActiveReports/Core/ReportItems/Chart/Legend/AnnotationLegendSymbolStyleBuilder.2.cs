/*
 * Turns an annotation's own style into the style of its legend symbol. The stroke color is copied
 * to both stroke and fill, and the dash pattern is copied only when it is set. The stroke width
 * falls back to 1 when the annotation has none.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AnnotationLegendSymbolStyleBuilder : ILegendSymbolStyleBuilder
    {
        private readonly IStyle2 style;

        public AnnotationLegendSymbolStyleBuilder(IStyle2 style)
        {
            this.style = style;
        }

        public IStyle2 _buildLegendSymbolStyle(ILegendSymbolView symbolView, IRenderContext context, bool flag)
        {
            IStyle2 legendSymbolStyle = StyleBuilder._buildStyle();
            if (style.stroke != null)
            {
                legendSymbolStyle.stroke = style.stroke;
                // Fill also takes the stroke color, so the symbol shows the annotation's line
                // color whatever shape the symbol has.
                legendSymbolStyle.fill = style.stroke;
            }
            if (style.strokeDasharray != null)
            {
                legendSymbolStyle.strokeDasharray = style.strokeDasharray;
            }
            if (style.strokeWidth != null)
            {
                legendSymbolStyle.strokeWidth = (double)style.strokeWidth;
            }
            else
            {
                legendSymbolStyle.strokeWidth = 1;
            }

            return legendSymbolStyle;
        }
    }
}
