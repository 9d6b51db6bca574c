/*
 * Resolves bar-width policy builders from plugins. A synchronized static accessor lazily creates
 * one shared default registry with an empty builder list. _barWidthOptionPolicy walks the resolved
 * options in order and returns the first non-null policy built, otherwise the shared
 * DefaultBarWidthOptionPolicy.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.VegaCore;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BarWidthOptionPolicyRegistry : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.PluginModelResolver<IBarWidthOptionPolicyBuilder>
    {
        public const string _pluginType = "BarWidthOptionPolicy";

        /// <summary>
        /// Synchronized locks on the type for this static method, so concurrent first calls create
        /// only one default registry.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static BarWidthOptionPolicyRegistry _defaultBuildInBarWidthOptionPolicyBuilders()
        {
            if (defaultRegistry == null) {
                defaultRegistry = new BarWidthOptionPolicyRegistry(new System.Collections.Generic.List<IBarWidthOptionPolicyBuilder>(), ResourceStrings.LookupString("", 62456));
            }
            return defaultRegistry;
        }

        public BarWidthOptionPolicyRegistry(System.Collections.Generic.List<IBarWidthOptionPolicyBuilder> builders, string pluginType) : base(builders, pluginType)
        {
        }

        /// <summary>
        /// Accepts a plugin only when it is itself a bar-width policy builder; anything else maps
        /// to null.
        /// </summary>
        protected override IBarWidthOptionPolicyBuilder CreateModel(IPluginInfo plugin)
        {
            if (plugin is IBarWidthOptionPolicyBuilder) {
                return plugin as IBarWidthOptionPolicyBuilder;
            }
            return null;
        }

        /// <summary>
        /// With no resolved options, or only builders that return null, the static default policy
        /// is returned, so callers never receive null from here.
        /// </summary>
        public IBarWidthOptionPolicy _barWidthOptionPolicy(System.Collections.Generic.List<IPlugin> plugins, PluginRegistry registry = null)
        {
            foreach (OrderedOption<IBarWidthOptionPolicyBuilder> option in ResolveOptions(plugins, registry)) {
                IBarWidthOptionPolicy policy = option.Item.buildBarWidthOptionPolicy();
                if (policy != null) {
                    return policy;
                }
            }
            return DefaultBarWidthOptionPolicy._policy;
        }

        private static BarWidthOptionPolicyRegistry defaultRegistry;
    }
}
