/*
 * Defines a chart overlay that draws trendlines on a plot. The constructor turns option.display
 * into an OverlayDisplay, falling back to the enum default. It also pairs the plot definition with
 * a BitHelper symbol factory to form the overlay's legend symbol provider. The plot view becomes a
 * TrendlineOverlayView, and its legend entries come from a TrendlineLegendItemsBuilder that reads
 * that same provider.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OverlayDefinition : OverlayDefinitionBase<IChartData>, IChartSeries, IOverlayDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IPlotDefinitionProvider, ILegendDefinition
    {
        public OverlayDefinition(IPlotDefinition plotDefinition, IChartData option)
            : base(plotDefinition, option, EnumHelper._toNonNullEnum<OverlayDisplay>(option.display, default(OverlayDisplay)))
        {
            var symbolViewBuilder = new BitHelper();
            this._overlayLegendDefinition = new SymbolLegendItem(plotDefinition, symbolViewBuilder);
        }

        public double? _getDensity()
        {
            return null;
        }

        public override IOverlayItemView _buildOverlayView(
            IPlotView plotView)
        {
            // Only a CartesianPlotView3 that is not also a CartesianPlotView2 gets a trendline
            // view; every other plot view gets null.
            if (!(plotView is CartesianPlotView2) && plotView is CartesianPlotView3)
            {
                return new TrendlineOverlayView<CartesianPlotView3, IChartData, OverlayDefinition>(plotView as CartesianPlotView3, this);
            }
            return null;
        }

        public ILegendItemModelBuilder _getLegendItemsBuilder()
        {
            return new TrendlineLegendItemsBuilder();
        }

        public ILegendSymbolProvider _overlayLegendDefinition { get; private set; }
    }
}
