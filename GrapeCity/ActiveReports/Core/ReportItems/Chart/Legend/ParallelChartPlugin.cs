/*
 * Builds the plot definition for charts whose plot type is "Parallel", returning a
 * ParallelPlotModel only when the model's first parallel value encoding is a RankflowEncodingA.
 * Any other configuration gets null. Its name, type and priority are set once in the constructor
 * from resource and embedded lookups. One shared instance is exposed as _defaultPlugin.
 */
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart.Components.Models;
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Chart.Themes;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ParallelChartPlugin : IPlotDefinitionBuilder, IInterfaceQueryable, IPluginInfo
	{
		public ParallelChartPlugin() {
			name = ResourceStrings.LookupString("", 60307);
			type = ResourceStrings.LookupString("", 61624);
			priority = EmbeddedArrays.GetDouble(24);
		}

		public IPlotDefinition _buildPlotDefinition(ICoordinateLayoutDefinition layout, PlotConfig3 plotOption, IPlotCoordinateSystems coordinateSystems) {
			// The model is built before the encoding check because the encodings are read from the
			// model itself; when the check fails, that model is thrown away.
			if (plotOption.type == "Parallel") {
				// The legend factory gets false for both showAllSeries and showSymbols, replacing
				// the factory's default of showing symbols.
				var plotModel = new ParallelPlotModel<ICoordinateLayoutDefinition>(layout, layout._findDataSchema(plotOption.data), plotOption, ResourceStrings.LookupString("", 61004), new ParallelLegendItemFactory(false, false));
				var encodings = plotModel._getGenericEncodingsDefinition()._parallelValueEncodingDefinitions;
				if (encodings != null)
					if (encodings.Length != 0)
						if (ArrayExtensions.Get(encodings, 0) is RankflowEncodingA)
							return plotModel;
			}
			return null;
		}

		private string pluginName;
		public string name { get { return pluginName; } private set { pluginName = value; } }

		private string pluginType;
		public string type { get { return pluginType; } private set { pluginType = value; } }

		private double pluginPriority;
		public double priority { get { return pluginPriority; } private set { pluginPriority = value; } }

		public IInterfaceQueryable queryInterface(string name) {
			// Only these two names answer with this plugin; every other name gets null.
			if (name == "Casaf" || name == "Casab")
				return this;
			return null;
		}


		public static readonly ParallelChartPlugin _defaultPlugin = new ParallelChartPlugin();

	}
}
