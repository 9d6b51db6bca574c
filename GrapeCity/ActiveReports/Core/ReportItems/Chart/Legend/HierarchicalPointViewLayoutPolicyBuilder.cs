/*
 * Picks the hierarchical layout policy for a plot by asking each factory returned by
 * ResolveOptions to build one and taking the first non-null result. A single lazily created
 * instance holds the built-in leaf and group policies, and plugin options are resolved on each
 * call.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class HierarchicalPointViewLayoutPolicyBuilder : PluginModelResolver<IHierarchicalFilter>
    {
        private static HierarchicalPointViewLayoutPolicyBuilder _instance;

        public const string _pluginType = "HierarchicalPointViewLayoutPolicy";

        /// <summary>
        /// The synchronized attribute serializes concurrent first calls, so only one instance is
        /// created and published.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static HierarchicalPointViewLayoutPolicyBuilder _buildInHierarchicalPointViewLayoutPolicyBuilders()
        {
            if (_instance != null)
                return _instance;
            // The leaf policy is listed first and the group policy second.
            _instance = new HierarchicalPointViewLayoutPolicyBuilder(new List<IHierarchicalFilter>
            {
                LeafPointLayoutPolicy._defaultPolicy,
                GroupPointLayoutPolicy._defaultPolicy
            }, ResourceStrings.LookupString("", 0xE35F));
            return _instance;
        }

        public HierarchicalPointViewLayoutPolicyBuilder(List<IHierarchicalFilter> factories, string anotherPluginType)
            : base(factories, anotherPluginType)
        {

        }

        /// <summary>
        /// Plugin info that does not implement IHierarchicalFilter yields null.
        /// </summary>
        protected override IHierarchicalFilter CreateModel(IPluginInfo factory)
        {
            return factory as IHierarchicalFilter;
        }

        /// <summary>
        /// The first factory that accepts the context wins. Null means no policy applies, which
        /// leaves HierarchicalPlotViewBase's cached policy unset.
        /// </summary>
        public HierarchicalLayoutPolicyBase hierarchicalPointViewLayoutPolicy(IPlotView context, List<IPlugin> plugins, PluginRegistry pluginCollection = null)
        {
            foreach (var factory in ResolveOptions(plugins, pluginCollection))
            {
                HierarchicalLayoutPolicyBase __policy = factory.Item._buildHierarchicalPointViewLayoutPolicy(context);
                if (__policy != null)
                    return __policy;
            }
            return null;
        }
    }
}
