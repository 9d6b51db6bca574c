/*
 * Supplies the legend symbol views for parallel plots. Every default symbol is a
 * ParallelLegendItemView with showAllSeries off and no custom color or style builder.
 */
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart.Components.Layout;
using GrapeCity.DataVisualization.Chart.Components.Models;
using GrapeCity.DataVisualization.Chart.Components.Options;
using GrapeCity.DataVisualization.Chart.Components.Renders;
using GrapeCity.DataVisualization.Chart.Components.Renders.SVGRenders.Legend;
using GrapeCity.DataVisualization.Chart.Components.Views;
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Chart.Primitives;
using GrapeCity.DataVisualization.Chart.Utilities;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Components.Layout;
using GrapeCity.DataVisualization.Chart.Utilities.Geometry;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ParallelLegendItemFactory : LegendSymbolViewBuilder2 {
		public ParallelLegendItemFactory(bool showAllSeries = false, bool showSymbols = true) : base(showAllSeries, showSymbols) { }
		
		/// <summary>
		/// Called for legend items that need a default symbol; the plot definition argument is not
		/// consulted, so every item gets the same kind of view.
		/// </summary>
		protected override ILegendSymbolView CreateDefaultSymbolView(ILegendItemView item, IPlotDefinition plotDefinition) {
			return new ParallelLegendItemView(item, false, null, null);
		}
	}
}
