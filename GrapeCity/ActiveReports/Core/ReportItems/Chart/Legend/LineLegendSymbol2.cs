/*
 * Draws a legend symbol as a horizontal line; the line is built once layout supplies the bounds,
 * and its style is rebuilt from the style builder on every render.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LineLegendSymbol2 : LegendSymbolView
    {
        private ILineShape line;

        public LineLegendSymbol2(ILegendItemView owner, ILegendSymbolStyleBuilder callback) : base(owner, null, callback)
        {
        }

        protected override void OnLayoutComplete(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            var center = bounds.center;
            // Spans the full width at mid-height; for example, left 10, right 30 and center y 5
            // give a line from (10,5) to (30,5).
            line=new LineShape(bounds.left, center.y, bounds.right, center.y, GetSymbolStyle(context));
        }

        public override void _render(IChartRenderer renderer, IRenderContext context)
        {
            // Nothing is drawn until OnLayoutComplete has run.
            if(line!=null)
            {
                ApplySymbolStyle(line._getStyle(),context);
                line.Draw(renderer);
            }
        }

        private IStyle2 GetSymbolStyle(IRenderContext context)
        {
            return symbolStyleBuilder._buildLegendSymbolStyle(this,context,false);
        }

        private void ApplySymbolStyle(IStyle2 style,IRenderContext context)
        {
            StyleBuilder._clearStyle(style);
            StyleBuilder._applyStyle(style,GetSymbolStyle(context));
        }
    }
}
