/*
 * Builds the fill and stroke style for a legend symbol, shared through one lazily created
 * instance. The style starts empty and takes the legend item's symbol color for both fill and
 * stroke. Background options are then layered on top. First comes the item's data-point style
 * combined with msj's result. Only when the plot area has a selection, the selected or unselected
 * style follows, each combined with the matching related-series style.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Data;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class DefaultLegendSymbolStyleBuilder : cfy, ISymbolStyleBuilder
	{
        /// <summary>
        /// Created on the first call to the accessor below and reused after that; the Synchronized
        /// attribute locks the accessor, so concurrent first calls still create only one instance.
        /// </summary>
        private static ISymbolStyleBuilder instance;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static ISymbolStyleBuilder _defaultLegendSymbolStyleBuilder()
        {
            if (instance == null)
            {
                instance = new DefaultLegendSymbolStyleBuilder();
            }

            return instance;
        }

        public override eey _buildLegendSymbolStyle(ILegendItemView legendItemView, buq dataPointStyleOption,
            bool forceColoredByValue)
        {
            eey symbolStyle = ehu._buildStyle(null, null, null, null, null, null, null);
            // A null color leaves fill and stroke unset, so only the background options applied
            // below can give the symbol a color.
            eem color = legendItemView._colorBuilder._buildLegendSymbolColor(legendItemView);
            if (color != null)
            {
                symbolStyle.fill = color;
                symbolStyle.stroke = color;
            }
            PlotStyle legendItemViewStyle = legendItemView._getDataPointStyleOption();
            var selectedStyle = legendItemView._getSelectedStyle();
            var unSelectedStyle = legendItemView._getUnselectedStyle();
            PlotStyle dataPointStyleOption1 = msj(legendItemView);
            var selectedRelativedSeriesViewStyle = msk(legendItemView);
            var relativedSeriesViewStyle = msl(legendItemView);
            // All three merges run before any option is applied, so each option applied below
            // already carries the values taken from msj, msk and msl.
            dkx._mergeDataPointStyleOption(legendItemViewStyle, dataPointStyleOption1);
            dkx._mergeSelectionStyleOption(selectedStyle, selectedRelativedSeriesViewStyle);
            dkx._mergeSelectionStyleOption(unSelectedStyle, relativedSeriesViewStyle);
            csw._applyBackgroundStyleOption(symbolStyle, legendItemViewStyle);
            // Without a selection only the base option applies. With one, a selected item gets the
            // selected style. An unselected item gets the unselected style only when it has
            // related views; otherwise it keeps the base look.
            if (legendItemView._legendItemView()._getLegendView()._getPlotAreaView()._hasSelection())
            {
                if (legendItemView._legendItemView()._isSelected())
                {
                    csw._applyBackgroundStyleOption(symbolStyle, selectedStyle);
                }
                else if (legendItemView._legendItemView()._getRelatedViewCount() > 0)
                {
                    csw._applyBackgroundStyleOption(symbolStyle, unSelectedStyle);
                }
            }
            return symbolStyle;
        }

        protected override bny<PlotStyle> __n42a0be5f7b8fe531de3052a9(ILegendItemView legendItemView)
        {
            // Returns the shared cfx.a value whatever the legend item is.
            return cfx.a;
        }
    }
}
