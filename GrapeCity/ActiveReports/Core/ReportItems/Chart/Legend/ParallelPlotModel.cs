/*
 * Plot definition for parallel charts that supplies its own encodings definition and creates the
 * series view used for rendering. ParallelChartPlugin constructs it with a
 * ParallelLegendItemFactory, and each model hands the base a new LegendStyleApplier.
 * CreateViewCore repeats the plugin's gate, so a view is built only for a "Parallel" plot whose
 * first parallel value encoding is a RankflowEncodingA and whose data is a ChartContext3.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart.Components.Layout;
using GrapeCity.DataVisualization.Chart.Components.Models;
using GrapeCity.DataVisualization.Chart.Components.Options;
using GrapeCity.DataVisualization.Chart.Components.Renders;
using GrapeCity.DataVisualization.Chart.Components.Renders.SVGRenders;
using GrapeCity.DataVisualization.Chart.Components.Renders.Utilities;
using GrapeCity.DataVisualization.Chart.Components.Views;
using GrapeCity.DataVisualization.Chart.Layout.Builder;
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Chart.PlotView.SeriesViews;
using GrapeCity.DataVisualization.Chart.PlotView.Utilities;
using GrapeCity.DataVisualization.Chart.Primitives;
using GrapeCity.DataVisualization.Chart.Utilities;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Drawing.Animation;
using GrapeCity.DataVisualization.Drawing.Animation.Easing;
using bac = GrapeCity.DataVisualization.Components.Layout.LayoutDataUtilities;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ParallelPlotModel<TPlotArea> : ParallelPlotBase<TPlotArea>, IParallelPlotDefinition, PlotDefinition2, IGenericEncodingsHost<IEncodingsDefinition2>, IPlotDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, ISwapAxesProvider where TPlotArea : IPlotAreaDefinition
	{
		public ParallelPlotModel(TPlotArea plotArea, IDataSchema dataSchema, PlotConfig3 plotOption, string name, ILegendSymbolViewFactory legendFactory)
			: base(plotArea, dataSchema, plotOption, name, legendFactory, new LegendStyleApplier()) {
		}

		/// <summary>
		/// Each list argument is a new empty list and each other argument after the owner is null,
		/// so the definition starts with no grouped, filterable or aliased fields.
		/// </summary>
		protected override IEncodingsDefinition2 CreateEncodingsDefinition() {
			return new EncodingsDefinition(this, null, new List<IGroupedFieldDefinition>(), new List<IFilterableEncoding>(), null, null, null, null, null, new List<IAliasedFieldDefinition>(), new List<IAliasedFieldDefinition>(), new List<IAliasedFieldDefinition>(), null);
		}

		/// <summary>
		/// Returns null, so no view is created, when the data is not a ChartContext3, the type is
		/// not "Parallel", or the encodings array is null, empty or starts with another encoding
		/// type.
		/// </summary>
		protected override IPlotView CreateViewCore(ICoordinateSystemHostView host, IPlotData data) {
			if (data is ChartContext3) {
				if (_plotOption.type == "Parallel") {
					var encodings = _getGenericEncodingsDefinition()._parallelValueEncodingDefinitions;
					if (encodings != null)
						if (encodings.Length != 0)
							if (ArrayExtensions.Get(encodings, 0) is RankflowEncodingA)
								return new ParallelSeriesView2<ICoordinateSystemHostView, ParallelPlotModel<TPlotArea>>(host, this, (ChartContext3)(object)data);
				}
			}
			return null;
		}
	}
}
