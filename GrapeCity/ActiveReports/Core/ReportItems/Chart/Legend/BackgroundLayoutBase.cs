/*
 * Base for the legend background layouts. Each subclass computes a shape from the point view's
 * axis and scale data in _layoutBackground, then styles it with BuildStyle. BuildStyle starts from
 * an empty style and sets both fill and stroke to the legend background colour. The data point
 * style's background option is then applied on top.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class BackgroundLayoutBase : IBackgroundLayout {
        /// <summary>
        /// The style option is applied after the colour, so any fill or stroke it sets takes
        /// precedence. With neither a colour nor an option, the empty style from StyleBuilder is
        /// returned.
        /// </summary>
        protected IStyle2 BuildStyle(IPointView deferredSeriesBoxLayoutContext) {
            IStyle2 rawStyle = default(IStyle2); IColor legendBackgroundColor = default(IColor); IMarkerStyle legendDataPointStyle; StyleOption legendBackgroundStyle; double? empty; empty = default(double?);
            rawStyle = StyleBuilder._buildStyle(empty, null, empty, null, empty, null, null);
            legendBackgroundColor = deferredSeriesBoxLayoutContext._getLegendBackgroundColor();
            if (legendBackgroundColor != null)
            {
                rawStyle.fill = legendBackgroundColor;
                rawStyle.stroke = legendBackgroundColor;
            }
            legendDataPointStyle = deferredSeriesBoxLayoutContext._getDataPointStyleOption();
            legendBackgroundStyle = ((legendDataPointStyle != null) ? legendDataPointStyle.backgroundStyle : null);
            if (legendBackgroundStyle != null)
            {
                ChartStyleConverter._applyStyleOption(rawStyle, legendBackgroundStyle);
            }
            return rawStyle;
        }

        protected BackgroundLayoutBase() {
        }

        public abstract IGraphicsShape _layoutBackground(IPointView deferredSeriesBoxLayoutContext);
    }
}
