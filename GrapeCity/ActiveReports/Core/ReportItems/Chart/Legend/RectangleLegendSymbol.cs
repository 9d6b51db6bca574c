/*
 * Draws a rectangular legend symbol. When layout finishes, a rectangle shape is built at the given
 * bounds with a style from the symbol style builder. Each render then rebuilds that style for the
 * current context, reapplies it to the shape and draws it. Rendering before any layout draws
 * nothing, because the shape is still null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RectangleLegendSymbol : LegendSymbolView
    {
        private IGraphicsShape shape;

        public RectangleLegendSymbol(ILegendItemView owner, ILegendSymbolStyleBuilder callback) : base(owner, null, callback)
        {
        }

        protected override void OnLayoutComplete(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            // The shape is recreated on every layout pass, so it follows the latest bounds.
            shape=new RectangleShape(bounds.left, bounds.top, bounds.width, bounds.height, GetSymbolStyle(context));
        }

        public override void _render(IChartRenderer renderer, IRenderContext context)
        {
            if(shape!=null)
            {
                ApplySymbolStyle(shape._getStyle(),context);
                shape.Draw(renderer);
            }
        }

        private IStyle2 GetSymbolStyle(IRenderContext context)
        {
            var symbolStyle = symbolStyleBuilder._buildLegendSymbolStyle(this,context,false);
            var adjustedStyle = symbolStyle;
            adjustedStyle.strokeWidth = MathHelper.min(new double?[] { _getRectangle().height*0.4 , symbolStyle.strokeWidth});
            return symbolStyle;
        }

        private void ApplySymbolStyle(IStyle2 style,IRenderContext context)
        {
            // The shape's style is cleared and then refilled from a newly built style, so each
            // render uses the current context.
            StyleBuilder._clearStyle(style);
            StyleBuilder._applyStyle(style,GetSymbolStyle(context));
        }
    }
}
