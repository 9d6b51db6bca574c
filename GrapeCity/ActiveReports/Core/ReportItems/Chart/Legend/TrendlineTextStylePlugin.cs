/*
 * Styles the expression text of a functional trendline. _getTextStyle starts from an italic base
 * text style, colors the text from the trendline's stroke, then lays the node's text style option
 * on top. _buildTrendlineExpressionTextStylePolicy returns this plugin as the policy, and
 * queryInterface answers three names with itself.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TrendlineTextStylePlugin : TrendlinePolicyBase, ITrendlineTextStyleProvider, IInterfaceQueryable, IPluginInfo
    {
        public TrendlineTextStylePlugin()
        {
            name = ResourceStrings.LookupString("\u0003$.+\u001f\u0017\u001a-#90-\u001f(%!j", 59469);
            priority = 0;
            type = ResourceStrings.LookupString(".'\u001d,.\u0001025.2\n,.\"%", 61976);

        }

        public IStyle2 _getTextStyle(TextStyleOption node, CartesianFunctionalTrendlineView path)
        {
            var textStyle = StyleBuilder._buildTextStyle(ResourceStrings.LookupString("5\u001b0177*.", 58723), GrapeCity.DataVisualization.Chart.FontStyle.Italic, ResourceStrings.LookupString("Ai=R7}}z", 63564), ResourceStrings.LookupString("`\u0014#7:2\u000e+(,'0/m\u0012j)j3jm", 61590));
            // A solid ChartColor stroke is used directly, while a linear or radial gradient gives
            // its first color stop. A gradient with no stops, or any other paint, leaves the base
            // text fill unchanged.
            var paint = path._getStyle().stroke;
            if (paint is ChartColor)
            {
                textStyle.textFill = (paint as ChartColor).color;
            }
            else if (paint is LinearGradient)
            {
                if ((paint as LinearGradient).colorStops.Count > 0) textStyle.textFill = (paint as LinearGradient).colorStops[0].color;
            }
            else if (paint is RadialGradient && (paint as RadialGradient).colorStops.Count > 0)
            {
                textStyle.textFill = (paint as RadialGradient).colorStops[0].color;
            }

            // This step runs last, so settings in node override both the base style and the stroke
            // color.
            ChartStyleConverter._applyTextStyleOption(textStyle, node);
            return textStyle;
        }

        public TrendlinePolicyBase _buildTrendlineExpressionTextStylePolicy()
        {
            return this;
        }

        public IInterfaceQueryable queryInterface(string iface)
        {
            if (iface == ResourceStrings.LookupString("77<\r\u001a \u0017*$47f", 61747) || iface == ResourceStrings.LookupString("#$,\u0007\u00072\u001a)|a", 58732) || iface == ResourceStrings.LookupString("!\u0014\u0017\u0016\u0016\u0013\u0015\u0010\u000f\u001a\u0005\u001a\u000f\u000b\f\u001d\u001f\u0005\f\u001c\u000b", 58101))
            {
                return this;
            }

            return null;
        }

        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }

        /// <summary>
        /// Shared instance, created once when the class is first used.
        /// </summary>
        public static readonly TrendlineTextStylePlugin defaultPlugin = new TrendlineTextStylePlugin();
    }
}
