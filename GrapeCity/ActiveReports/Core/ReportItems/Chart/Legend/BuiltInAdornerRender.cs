/*
 * Fallback legend adorner that draws one ellipse per supplied point, all with the same size read
 * from EmbeddedArrays. It uses a style that is built once and cached in a static field. Each
 * render call opens its own transform on the renderer and restores it before returning.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BuiltInAdornerRender : ILegendRenderer
    {
        private static IStyle2 defaultStyle;

        /// <summary>
        /// Synchronized on this static method, so concurrent first renders build the style only
        /// once; later calls return the cached IStyle2.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        private static IStyle2 GetDefaultStyle()
        {
            if (defaultStyle == null)
            {
                defaultStyle = StyleBuilder._buildStyle(default(double?),
                      ResourceStrings.LookupString("core.designer.views.pages.standardView.editors.baseClass.baseChartTypePageView._updateAdornerRenderSymbol()", 62300),
                      default(double?),
                      ResourceStrings.LookupString("core.designer.views.pages.standardView.editors.baseClass.baseChartTypePageView._updateAdornerRenderSymbol()", 58323),
                      EmbeddedArrays.GetInt(1),
                      null,
                      default(bool?));
            }
            return defaultStyle;
        }

        public void render(IChartRenderer renderer, List<IPoint2> points)
        {
            renderer.beginTransform();
            StyleBuilder._applyStyle(renderer, GetDefaultStyle());
            // An empty point list still applies the style and restores the transform, but it draws
            // nothing.
            foreach (IPoint2 point in points)
            {
                renderer.drawEllipse(point.x, point.y, EmbeddedArrays.GetDouble(26), EmbeddedArrays.GetDouble(26), null, null);
            }
            renderer.restoreTransform();
        }

        public static readonly BuiltInAdornerRender _buildInAdornerRender = new BuiltInAdornerRender();
    }
}
