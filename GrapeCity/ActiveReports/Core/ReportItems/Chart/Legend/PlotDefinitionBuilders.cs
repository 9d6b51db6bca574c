/*
 * Keeps one shared resolver of plot definition builders and asks them in turn for a plot
 * definition. The instance is created lazily and starts with an empty builder list. Which builders
 * are asked then depends on what ResolveOptions yields for the given plugins and registry.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotDefinitionBuilders : PluginModelResolver<IPlotDefinitionBuilder>
    {
        public const string _pluginType = "Plot";

        private static PlotDefinitionBuilders instance;

        /// <summary>
        /// The method is locked, so concurrent first calls create only one instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static PlotDefinitionBuilders _buildInPlotDefinitionBuilders()
        {
            if (instance == null)
            {
                instance = new PlotDefinitionBuilders(new List<IPlotDefinitionBuilder>(), _pluginType);
            }

            return instance;
        }

        public PlotDefinitionBuilders(List<IPlotDefinitionBuilder> builders, string pluginType) : base(builders, pluginType)
        { }

        protected override IPlotDefinitionBuilder CreateModel(IPluginInfo plugin)
        {
            // Plugin objects that do not implement IPlotDefinitionBuilder map to null.
            return plugin is IPlotDefinitionBuilder ? (IPlotDefinitionBuilder)plugin : null;
        }

        /// <summary>
        /// The first builder that returns a non-null definition wins; null when none does. Each
        /// builder gets a new CoordinateSystemSet over the same list.
        /// </summary>
        public IPlotDefinition _findPlotDefinition(ICoordinateLayoutDefinition layoutDefinition, PlotConfig3 plotOption, List<ICoordinateSystemDefinition> coordinateSystems, List<IPlugin> plugins, PluginRegistry registry = null)
        {
            foreach (var option in ResolveOptions(plugins, registry))
            {
                IPlotDefinition definition = option.Item._buildPlotDefinition(layoutDefinition, plotOption, new CoordinateSystemSet(coordinateSystems));

                if (definition != null)
                {
                    return definition;
                }
            }
            return null;
        }
    }
}
