/*
 * Builds the text style for a legend symbol from a color string given at construction. A fresh
 * style gets its text fill set one of two ways: a color matching a fixed literal is kept as that
 * literal, and any other color is converted by ColorBuilder. The font size is always set to a
 * fixed string.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendSymbolStyleBuilder5 : ILegendSymbolStyleBuilder
    {
        private readonly string textColor;
        public LegendSymbolStyleBuilder5(string a)
        {
            this.textColor = a;
        }
        public IStyle2 _buildLegendSymbolStyle(ILegendSymbolView a, IRenderContext b, bool c)
        {
            IStyle2 d = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
            if (this.textColor == "")
            {
                d.textFill = "";
            }
            else
            {
                d.textFill = ColorBuilder._toStringColor(this.textColor, null);
            }
            d.fontSize = "";
            return d;
        }
    }
}
