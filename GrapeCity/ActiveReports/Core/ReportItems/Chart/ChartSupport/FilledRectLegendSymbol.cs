/*
 * Draws a legend symbol as a filled square and reports the marker as off. Layout creates the
 * square once. Each render rebuilds the square's style in place from a default background plus the
 * plot area's legend symbol style, then draws it.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class FilledRectLegendSymbol : LegendSymbolItemBase
	{
        private bua __rect;

        public FilledRectLegendSymbol(ILegendItem legendItemView, cgd gridCell = null, ISymbolStyleBuilder styleBuilder = null) : base(legendItemView, gridCell, styleBuilder)
        {
        }

        public override bool _showSymbol()
        {
            // Always false, so this item draws only its square.
            return false;
        }

        protected override void __nb594d2b8c62ff0e490233123(cji context, eew availableRect, buq dataPointStyleOption)
        {
            // The side is the shorter dimension, centered horizontally and aligned to the top; for
            // a 30 by 12 rect at left 0 the square is 12 wide and starts at x 9.
            double size = availableRect.width < availableRect.height ? availableRect.width : availableRect.height;
            __rect = new buc((availableRect.left + availableRect.right) / 2 - size / 2, availableRect.top, size, size,
                __buildSymbolStyle(dataPointStyleOption), null, null);
        }

        public override void _render(cji context, buq dataPointStyleOption)
        {
            // __rect stays null until the layout override has run, so a render before layout draws
            // nothing.
            if (this.__rect != null)
            {
                __updateStyle(this.__rect._getStyle(), dataPointStyleOption);
                this.__rect._draw(context);
            }
        }

        private eey __buildSymbolStyle(buq dataPointStyleOption)
        {
            eey style = ehu._buildStyle(null, null, null, null, null, null, null);
            // The default background is applied first, and the plot area's legend symbol style is
            // applied over it.
            ehu._applyStyle(style, csr._defaultBackgroundStyle());
            ehu._applyStyle(style, base._legendItemView()._getLegendView()._getPlotAreaView()._buildLegendSymbolStyle(this, dataPointStyleOption, false));
            return style;
        }

        private void __updateStyle(eey temp, buq dataPointStyleOption)
        {
            // The style object owned by __rect is cleared and refilled rather than replaced, so
            // the drawn shape keeps its own style instance but shows the current option.
            ehu._clearStyle(temp);
            ehu._applyStyle(temp, __buildSymbolStyle(dataPointStyleOption));
        }
    }
}
