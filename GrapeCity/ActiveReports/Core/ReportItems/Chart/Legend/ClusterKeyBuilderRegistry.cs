/*
 * Resolves cluster-key builders from plugins, with a lazily created, synchronized shared default
 * that holds one DefaultClusterKeyBuilder. Unlike the bar-width registry, which stops at the first
 * builder that produces a policy, this one returns every resolved builder in resolution order.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.VegaCore;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ClusterKeyBuilderRegistry : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.PluginModelResolver<IClusterKeyBuilder>
    {
        public const string _pluginType = "ClusterKeyBuilder";

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static ClusterKeyBuilderRegistry _defaultBuildInClusterKeyBuilders()
        {
            if (defaultRegistry == null) {
                defaultRegistry = new ClusterKeyBuilderRegistry(new System.Collections.Generic.List<IClusterKeyBuilder>() { new DefaultClusterKeyBuilder() }, ResourceStrings.LookupString("", 61450));
            }
            return defaultRegistry;
        }

        public ClusterKeyBuilderRegistry(System.Collections.Generic.List<IClusterKeyBuilder> builders, string pluginType) : base(builders, pluginType)
        {
        }

        /// <summary>
        /// Keeps only plugins that are cluster-key builders themselves; others map to null.
        /// </summary>
        protected override IClusterKeyBuilder CreateModel(IPluginInfo plugin)
        {
            if (plugin is IClusterKeyBuilder) {
                return plugin as IClusterKeyBuilder;
            }
            return null;
        }

        /// <summary>
        /// Both arguments default to null and pass straight to ResolveOptions. The result keeps the
        /// options' order but unwraps each one, so callers get the builders without their ordering
        /// wrapper.
        /// </summary>
        public System.Collections.Generic.List<IClusterKeyBuilder> _clusterKeyBuilders(System.Collections.Generic.List<IPlugin> plugins = null, PluginRegistry registry = null)
        {
            System.Collections.Generic.List<OrderedOption<IClusterKeyBuilder>> options = ResolveOptions(plugins, registry);
            return ArrayExtensions.Map<IClusterKeyBuilder, OrderedOption<IClusterKeyBuilder>>(options, option => option.Item);
        }

        private static ClusterKeyBuilderRegistry defaultRegistry;
    }
}
