/*
 * Plot definition for waterfall charts. It builds a WaterfallPlotView only for Cartesian plot
 * data. It appends the waterfall overlay definition from the builder registry to the base overlay
 * list. It also reads the waterfall options from the bar section of the plot configuration.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Core.Font;
using GrapeCity.DataVisualization.Mathematics;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class WaterfallPlotDefinition<TPlotArea> : PlotViewFactory<TPlotArea>, IWaterfallPlotDefinition, SeriesDefinition, IGenericEncodingsHost<IEncodingsDefinition>, IPlotDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, ISwapAxesProvider, IAxisModeProvider where TPlotArea : IPlotAreaDefinition
	{
		public WaterfallPlotDefinition(TPlotArea plotArea, IDataSchema schema, PlotConfig3 config, ILegendSymbolViewFactory legendSymbolViewFactory = null) : base(plotArea, schema, config, legendSymbolViewFactory)
		{
		}

		/// <summary>
		/// Any other data type yields null, so no view is created for it.
		/// </summary>
		protected override IPlotView CreateViewCore(ICoordinateSystemHostView host, IPlotData data)
		{
			if (data is CartesianPlotDataModel)
			{
				return new WaterfallPlotView<ICoordinateSystemHostView, WaterfallPlotDefinition<TPlotArea>>(host, this, (CartesianPlotDataModel)data);
			}
			return null;
		}

		protected override List<IOverlayDefinition> BuildOverlayDefinitions(List<IStyled> styles, List<IPlugin> plugins, PluginRegistry registry)
		{
			List<IOverlayDefinition> definitions = base.BuildOverlayDefinitions(styles, plugins, registry);
			// The registry may return null; the base definitions are then returned unchanged.
			IOverlayDefinition waterfallOverlay = WaterfallBuilderRegistry._builders()._waterfall(this, plugins, registry);
			if (waterfallOverlay != null)
			{
				definitions.Add(waterfallOverlay);
			}
			return definitions;
		}

		public IWaterfallOption _getWaterfallOption()
		{
			return _plotConfigOption.bar.waterfall;
		}
	}
}
