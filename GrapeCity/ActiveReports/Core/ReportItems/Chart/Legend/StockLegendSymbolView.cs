/*
 * Draws a stock series' legend symbol as one horizontal line. OnPrepare merges the related series
 * view's style into the data point style option. OnLayoutComplete creates the line across the
 * bounds, and _render draws it, so layout must complete first or nothing is drawn.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class StockLegendSymbolView : LegendSymbolView
    {
        private ILineShape lineShape;

        public StockLegendSymbolView(ILegendItemView chart)
            :base(chart, LegendSymbolColorBuilder._defaultLegendSymbolColorBuilder(), LegendSymbolStyleBuilder6._stockLegendSymbolStyleBuilder())
        {
        }

        protected override void OnPrepare()
        {
            var style = LegendHelper._getRelativedSeriesViewStyle(this);
            if ((style != null))
            {
                StyleOptionMerger._mergeDataPointStyleOption(_getDataPointStyleOption(), style);
            }
        }

        protected override void OnLayoutComplete(IChartRenderer engine, IRectangle bounds, IRenderContext styDef)
        {
            var center = bounds.center;
            // Bounds with left 10, right 30 and center y 5 give a line from (10, 5) to (30, 5).
            lineShape = new LineShape(bounds.left, center.y, bounds.right, center.y, BuildLineStyle(styDef), null, null);
        }

        public override void _render(IChartRenderer engine, IRenderContext styDef)
        {
            if ((lineShape != null))
            {
                // The style is cleared and rebuilt from the render context passed to this call,
                // rather than kept from layout.
                ApplyLineStyle(lineShape._getStyle(), styDef);
                lineShape.Draw(engine);
            }
        }

        private IStyle2 BuildLineStyle(IRenderContext styDef)
        {
            // Starts from a basic stroke style and overlays the style from the legend symbol style
            // builder.
            var ret = StyleBuilder._buildStrokeStyle(default, null, 1, default, default);
            StyleBuilder._applyStyle(ret, symbolStyleBuilder._buildLegendSymbolStyle(this, styDef, false));
            return ret;
        }

        private void ApplyLineStyle(IStyle2 style, IRenderContext styDef)
        {
            StyleBuilder._clearStyle(style);
            StyleBuilder._applyStyle(style, BuildLineStyle(styDef));
        }
    }
}
