/*
 * Chooses the text style policy for trendline expressions by asking the resolved text style
 * providers in order and using the first policy returned. When no provider gives one, the shared
 * DefaultTrendlineTextStylePolicy instance is returned, so callers always get a policy.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TrendlineTextStylePolicyPlugin : PluginModelResolver<ITrendlineTextStyleProvider>
    {
        private static TrendlineTextStylePolicyPlugin defaultInstance;

        public const string _pluginType = "TrendlineExpressionTextStylePolicyBuilder";

        /// <summary>
        /// Synchronized locks on the type for this static method, so the lazily created default
        /// instance is built only once.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static TrendlineTextStylePolicyPlugin _defaultBuildInTrendlineExpressionTextStylePolicyBuilders()
        {
            if (defaultInstance == null)
            {
                defaultInstance = new TrendlineTextStylePolicyPlugin(new List<ITrendlineTextStyleProvider>(), "");
            }
            return defaultInstance;
        }

        public TrendlineTextStylePolicyPlugin(List<ITrendlineTextStyleProvider> plugins, string name) : base(plugins, name)
        {
        }

        protected override ITrendlineTextStyleProvider CreateModel(IPluginInfo plugin)
        {
            // Only plugins that implement ITrendlineTextStyleProvider become models; all others
            // map to null.
            if (plugin is ITrendlineTextStyleProvider)
            {
                return plugin as ITrendlineTextStyleProvider;
            }
            return null;
        }

        public TrendlinePolicyBase _trendlineExpressionTextStylePolicy(List<IPlugin> plugins, PluginRegistry registry)
        {
            foreach (var option in this.ResolveOptions(plugins, registry))
            {
                var policy = option.Item._buildTrendlineExpressionTextStylePolicy();
                if (policy != null)
                {
                    return policy;
                }
            }
            return DefaultTrendlineTextStylePolicy._defaultTrendlineExpressionTextStylePolicy;
        }
    }
}
