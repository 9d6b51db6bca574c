/*
 * Picks the geometry policy that spaces a chart's points by asking plugin-supplied providers in
 * turn. Plugins are mapped to providers, and the resolved options are walked in the order the base
 * resolver yields them. The first provider that returns a non-null geometry decides. A shared
 * instance is created lazily with an empty initial provider list.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointSpacePolicyBuilder : PluginModelResolver<IPointSpacePolicyProvider>
    {
        public const string _pluginType = "PointSpacePolicy";
        private static PointSpacePolicyBuilder instance;

        /// <summary>
        /// Synchronized locks on the type, so concurrent first calls still create only one shared
        /// instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static PointSpacePolicyBuilder _buildInPointSpacePolicyBuilders()
        {
            if (instance == null)
            {
                instance = new PointSpacePolicyBuilder(new List<IPointSpacePolicyProvider>(), ResourceStrings.LookupString("", 63128));
            }
            return instance;
        }

        public PointSpacePolicyBuilder(List<IPointSpacePolicyProvider> builders, string name) : base(builders, name)
        {
        }

        /// <summary>
        /// Plugins that do not implement the provider interface map to null here.
        /// </summary>
        protected override IPointSpacePolicyProvider CreateModel(IPluginInfo plugin)
        {
            if (plugin is IPointSpacePolicyProvider)
            {
                return plugin as IPointSpacePolicyProvider;
            }
            return null;
        }

        public IDonutGeometry _pointSpacePolicy(IPlotView view, List<IPlugin> plugins, PluginRegistry registry = null)
        {
            foreach (OrderedOption<IPointSpacePolicyProvider> option in ResolveOptions(plugins, registry))
            {
                // Each provider receives its own option. A null result passes the choice on to the
                // next provider, and if every provider declines, the method returns null.
                IDonutGeometry policy = option.Item._buildPointSpacePolicy(view, option.option);
                if (policy != null)
                {
                    return policy;
                }
            }
            return null;
        }
    }
}
