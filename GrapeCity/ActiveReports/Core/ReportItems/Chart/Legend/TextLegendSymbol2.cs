/*
 * Draws a legend symbol as the sample text "AS" in the legend symbol style. Layout measures the
 * sample in that style and builds a text shape centered in the bounds. Rendering reapplies a
 * freshly built style to that shape and draws it, and draws nothing before layout has run.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TextLegendSymbol2 : LegendSymbolView
    {
        private ITextShape text;

        public TextLegendSymbol2(ILegendItemView owner, ILegendSymbolStyleBuilder callback) : base(owner, null, callback)
        {
        }

        protected override void OnLayoutComplete(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            IStyle2 style=default(IStyle2);
            ISize textSize = default;
            var sample = "AS";
            style=GetSymbolStyle(context);
            {
                // The style is applied to the renderer only between beginTransform and
                // restoreTransform, just long enough to measure the sample.
                renderer.beginTransform();
                StyleBuilder._clearAllStyle(renderer);
                StyleBuilder._applyAllStyle(renderer,style);
                textSize = renderer.measureSingleLineString(sample);
                renderer.restoreTransform();
                // Centering example: bounds left 5 and width 20 with text width 12 gives x = (20 -
                // 12) / 2 + 5 = 9.
                text=new TextShape(sample,(bounds.width-textSize.width)/2.0 + bounds.left,(bounds.height-textSize.height)/2.0 + bounds.top,textSize.width,textSize.height,style);
            }
        }

        public override void _render(IChartRenderer renderer, IRenderContext context)
        {
            if(text!=null)
            {
                ApplySymbolStyle(text._getStyle(),context);
                text.Draw(renderer);
            }
        }

        private IStyle2 GetSymbolStyle(IRenderContext context)
        {
            return symbolStyleBuilder._buildLegendSymbolStyle(this,context,false);
        }

        private void ApplySymbolStyle(IStyle2 style,IRenderContext context)
        {
            // Clearing first keeps properties missing from the new style from carrying over from
            // the old one.
            StyleBuilder._clearAllStyle(style);
            StyleBuilder._applyAllStyle(style,GetSymbolStyle(context));
        }
    }
}
