/*
 * Turns a plot-area config into a definition through plugins. The builders resolved from the
 * plugins and the registry are asked in order, and the first non-null definition wins. When none
 * applies, a default PlotAreaDefinition with no view factory is returned. A shared instance is
 * provided by a synchronized static accessor.
 */
using GrapeCity.DataVisualization.Layout;
using GrapeCity.DataVisualization.Layout.Primitives;
using GrapeCity.Enterprise.Data.Common.Contracts;
using GrapeCity.Enterprise.DataVisualization.Design.Contracts.Chart;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PlotAreaDefinitionBuilders : PluginModelResolver<IPlotAreaDefinitionBuilder>
	{
		private static PlotAreaDefinitionBuilders? instance;
		public const string _pluginType = "PlotArea";

		/// <summary>
		/// Synchronized on a static method locks on the type, so concurrent first calls create only
		/// one shared instance.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
		public static PlotAreaDefinitionBuilders _buildInPlotAreaDefinitionBuilders()
		{
			if (instance == null)
			{
				instance = new PlotAreaDefinitionBuilders(new List<IPlotAreaDefinitionBuilder>(), ResourceStrings.LookupString("", 58191));
			}
			return instance;
		}

		public PlotAreaDefinitionBuilders(List<IPlotAreaDefinitionBuilder> builders, string pluginType) : base(builders, pluginType)
		{
		}

		protected override IPlotAreaDefinitionBuilder? CreateModel(IPluginInfo plugin)
		{
			// Plugins that do not implement the builder interface yield no model.
			if (plugin is IPlotAreaDefinitionBuilder)
				return (IPlotAreaDefinitionBuilder)plugin;
			return null;
		}

		public IPlotAreaDefinition2? _plotAreaDefinition(IChartDefinition chartDefinition, PlotAreaConfig plotAreaOption, List<PlotConfig3> plots, List<IPlugin> plugins, PluginRegistry registry)
		{
			foreach (var entry in ResolveOptions(plugins, registry))
			{
				var definition = entry.Item._buildPlotAreaDefinition(chartDefinition, plotAreaOption, plots);
				if (definition != null)
					return definition;
			}
			// The fallback definition uses no factory, so its views are always PlotAreaView.
			return new PlotAreaDefinition(chartDefinition, plotAreaOption, plots, null);
		}
	}
}
