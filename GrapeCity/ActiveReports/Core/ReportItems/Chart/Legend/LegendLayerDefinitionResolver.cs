/*
 * Resolves which legend layer definition a chart uses from its plugins. A shared resolver, created
 * lazily with an empty list of built-in builders, asks each resolved plugin builder in turn. It
 * falls back to DefaultLegendLayerDefinition when none returns a definition.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using GrapeCity.ActiveReports.Core.Rdl.Internal;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class LegendLayerDefinitionResolver : PluginModelResolver<ILegendLayerDefinitionBuilder>
	{
		private static LegendLayerDefinitionResolver instance;

		public const string _pluginType = "LegendViewManagerModel";

		/// <summary>
		/// Synchronized runs the null check and creation under a lock on the type, so concurrent
		/// first calls share one instance.
		/// </summary>
		[MethodImpl(MethodImplOptions.Synchronized)]
		public static LegendLayerDefinitionResolver _buildInLegendLayerDefinitionBuilders()
		{
			if (LegendLayerDefinitionResolver.instance == null)
			{
				LegendLayerDefinitionResolver.instance = new LegendLayerDefinitionResolver(new List<ILegendLayerDefinitionBuilder>(), "LegendViewManagerModel");
			}
			return LegendLayerDefinitionResolver.instance;
		}

		public LegendLayerDefinitionResolver(List<ILegendLayerDefinitionBuilder> builders, string pluginType) : base(builders, pluginType)
		{
		}

		protected override ILegendLayerDefinitionBuilder CreateModel(IPluginInfo plugin)
		{
			// A plugin that is not an ILegendLayerDefinitionBuilder gives null here.
			return plugin as ILegendLayerDefinitionBuilder;
		}

		public ILegendLayerDefinition _legendLayerDefinition(List<IPlugin> plugins, PluginRegistry registry = null)
		{
			// Options are tried in the order ResolveOptions returns them, and the first builder
			// producing a non-null definition wins; if every builder returns null, or there are
			// none, a new default definition is returned.
			using (List<OrderedOption<ILegendLayerDefinitionBuilder>>.Enumerator enumerator = base.ResolveOptions(plugins, registry).GetEnumerator())
			{
				while (enumerator.MoveNext())
				{
					OrderedOption<ILegendLayerDefinitionBuilder> current = enumerator.Current;
					ILegendLayerDefinition definition = current.Item._buildLegendLayerDefinition(current.option);
					if (definition != null)
					{
						return definition;
					}
				}
			}
			return new DefaultLegendLayerDefinition();
		}
	}
}
