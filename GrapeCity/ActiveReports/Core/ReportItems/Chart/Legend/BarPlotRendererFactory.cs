/*
 * Legend symbol builder for bar plots that picks the default symbol by axis mode. Its two flags,
 * false and true by default, go straight to the base builder.
 */
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.VegaCore;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BarPlotRendererFactory : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.LegendSymbolViewBuilder2
    {
        public BarPlotRendererFactory(bool primaryFlag = false, bool secondaryFlag = true) : base(primaryFlag, secondaryFlag)
        {
        }

        /// <summary>
        /// Cartesian bars get an XyBarLegendSymbol; every other axis mode falls back to a
        /// PointColorLegendSymbol with a null second argument.
        /// </summary>
        protected override ILegendSymbolView CreateDefaultSymbolView(ILegendItemView item, IPlotDefinition definition)
        {
            if (definition._plotConfigOption.axisMode == AxisMode.Cartesian) {
                return new XyBarLegendSymbol(item);
            }
            return new PointColorLegendSymbol(item, null);
        }
    }
}
