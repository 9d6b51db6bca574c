/*
 * Legend symbol view for parallel plots that changes only how the symbol size is worked out;
 * everything else comes from LegendSymbolViewBase.
 */
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart.Components.Layout;
using GrapeCity.DataVisualization.Chart.Components.Models;
using GrapeCity.DataVisualization.Chart.Components.Options;
using GrapeCity.DataVisualization.Chart.Components.Renders;
using GrapeCity.DataVisualization.Chart.Components.Renders.SVGRenders.Legend;
using GrapeCity.DataVisualization.Chart.Components.Views;
using GrapeCity.DataVisualization.Chart.Primitives;
using GrapeCity.DataVisualization.Chart.Utilities;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Chart.Components.Renders.Utilities;
using LegendOptions = GrapeCity.DataVisualization.Chart.Options.LegendOptions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ParallelLegendItemView : LegendSymbolViewBase {
		public ParallelLegendItemView(ILegendItemView item, bool showAllSeries = false, ILegendSymbolColorBuilder colorBuilder = null, ILegendSymbolStyleBuilder styleBuilder = null) : base(item, showAllSeries, colorBuilder, styleBuilder) {
		}

		/// <summary>
		/// A size from ComputeSymbolSize with a fixed embedded value is used only when three things
		/// hold: the legend item has no explicit size, symbols are shown, and the related series
		/// style sets symbolSize. Only whether symbolSize is set matters; its value is not read. In
		/// every other case, including a null series style, the base calculation decides.
		/// </summary>
		public override ISize _calculateSymbolSize(IChartRenderer renderer) {
			if (!_legendItemView()._data._size.HasValue && _showSymbol()) {
				var seriesStyle = LegendHelper._getRelativedSeriesViewStyle(this);
				if (seriesStyle != null)
					if (seriesStyle.symbolSize.HasValue)
						return ComputeSymbolSize(renderer, EmbeddedArrays.GetDouble(1));
			}
			return base._calculateSymbolSize(renderer);
		}
	}
}
