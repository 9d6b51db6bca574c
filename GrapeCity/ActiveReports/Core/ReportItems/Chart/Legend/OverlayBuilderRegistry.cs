/*
 * Holds one process-wide registry of overlay definition builders, resolved from plugin infos, and
 * asks them in turn for an overlay definition.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class OverlayBuilderRegistry : PluginModelResolver<IOverlayDefinitionBuilder>
	{
		private static OverlayBuilderRegistry builders;

		public const string _pluginType = "Overlay";

		/// <summary>
		/// Synchronized so concurrent first calls create only one registry instance.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
		public static OverlayBuilderRegistry _builders()
		{
			if (builders == null)
			{
				builders = new OverlayBuilderRegistry(new List<IOverlayDefinitionBuilder>(), "overlay-platform-builders");
			}
			return builders;
		}

		public OverlayBuilderRegistry(List<IOverlayDefinitionBuilder> items, string key)
			: base(items, key)
		{
		}

		protected override IOverlayDefinitionBuilder CreateModel(IPluginInfo info)
		{
			// Plugin infos that are not builders are mapped to null.
			if (info is IOverlayDefinitionBuilder)
			{
				return (IOverlayDefinitionBuilder)info;
			}
			return null;
		}

		/// <summary>
		/// Get overlay definition
		/// </summary>
		public IOverlayDefinition _overlayDefinition(IPlotDefinition plotDefinition, IChartOption chartOption, List<IPlugin> plugins, PluginRegistry registry)
		{
			var entries = this.ResolveOptions(plugins, registry);
			
			// The first builder to return a non-null definition wins, so the order from
			// ResolveOptions decides precedence; null means no builder handled the plot.
			foreach (var entry in entries)
			{
				var definition = entry.Item._buildOverlayDefinition(plotDefinition, chartOption, entry.option);

				if (definition != null)
				{
					return definition;
				}
			}
			return null;
		}
	}
}
