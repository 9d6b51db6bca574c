/*
 * Resolves the inner plot-area layouter from plugins, following the same pattern as the definition
 * builders. Each resolved provider gets its own option, and the first non-null layouter wins. If
 * no provider produces one, the result is null, and the caller must handle that case.
 */
using GrapeCity.DataVisualization.Layout;
using GrapeCity.DataVisualization.Layout.Primitives;
using GrapeCity.Enterprise.Data.Common.Contracts;
using GrapeCity.Enterprise.DataVisualization.Design.Contracts.Chart;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PlotAreaLayoutBuilders : PluginModelResolver<IPlotAreaLayouterProvider>
	{
		private static PlotAreaLayoutBuilders? instance;
		public const string _pluginType = "PlotArea";

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
		public static PlotAreaLayoutBuilders _buildInPlotAreaDefinitionBuilders()
		{
			if (instance == null)
			{
				instance = new PlotAreaLayoutBuilders(new List<IPlotAreaLayouterProvider>(), ResourceStrings.LookupString("", 61421));
			}
			return instance;
		}

		public PlotAreaLayoutBuilders(List<IPlotAreaLayouterProvider> builders, string pluginType) : base(builders, pluginType)
		{
		}

		protected override IPlotAreaLayouterProvider? CreateModel(IPluginInfo plugin)
		{
			if (plugin is IPlotAreaLayouterProvider)
				return (IPlotAreaLayouterProvider)plugin;
			return null;
		}

		public ILayouter? _buildLayouting(List<IPlugin> plugins, PluginRegistry registry)
		{
			foreach (var entry in ResolveOptions(plugins, registry))
			{
				// Each provider is handed the option that was resolved together with it.
				var layouter = entry.Item.buildInnterPlotAreaLayouting(entry.option);
				if (layouter != null)
					return layouter;
			}
			// A null result means no plugin supplied a layouter.
			return null;
		}
	}
}
