/*
 * Resolves legend adopter providers from plugins and asks them in turn for an adopter for a plot
 * definition. A shared default registry starts with an empty builder list. The first provider that
 * returns a non-null adopter wins.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendAdopterRegistry : PluginModelResolver<ILegendAdopterProvider>
    {
        private static LegendAdopterRegistry instance;
        public const string _pluginType = "LegendAdopter";

        /// <summary>
        /// Synchronized, so concurrent first calls create only one default registry.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static LegendAdopterRegistry _defaultBuilders()
        {
            if (LegendAdopterRegistry.instance == null)
                LegendAdopterRegistry.instance = new LegendAdopterRegistry(new List<ILegendAdopterProvider>(), "LegendAdopter");
            return LegendAdopterRegistry.instance;
        }

        public LegendAdopterRegistry(List<ILegendAdopterProvider> builders, string pluginType)
          : base(builders, pluginType)
        {
        }

        /// <summary>
        /// Plugins that do not implement ILegendAdopterProvider yield null rather than a provider.
        /// </summary>
        protected override ILegendAdopterProvider CreateModel(IPluginInfo plugin)
        {
            if (plugin is ILegendAdopterProvider)
                return (ILegendAdopterProvider)plugin;
            return null;
        }

        /// <summary>
        /// The order that ResolveOptions gives decides which provider wins; null is returned when
        /// no provider builds an adopter.
        /// </summary>
        public ILegendAdopter _legendAdopters(IPlotDefinition plotDefinition, List<IPlugin> plugins, PluginRegistry registry)
        {
            foreach (OrderedOption<ILegendAdopterProvider> option in this.ResolveOptions(plugins, registry))
            {
                ILegendAdopter adopter = option.Item._buildLegendAdopter(plotDefinition);
                if (adopter != null)
                    return adopter;
            }
            return null;
        }
    }
}
