/*
 * Picks the policy that supplies a legend's data points. A shared instance is created on first
 * request with no built-in providers. _dataPointsPolicy asks each resolved plugin in turn to build
 * a policy for the legend and returns the first non-null one. When none answers, it falls back to
 * the shared DefaultDataPointsPolicy instance.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataPointsPolicyBuilders : PluginModelResolver<ILegendDataPointsPolicyProvider>
    {
        public const string _pluginType = "Compatible";

        private static DataPointsPolicyBuilders _default;

        /// <summary>
        /// Synchronized makes the null check and the creation one step, so concurrent first callers
        /// all get the same instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static DataPointsPolicyBuilders _defaultBuildInLegendDataPointsPolicyBuilders()
        {
            if (_default == null)
            {
                _default = new DataPointsPolicyBuilders(new List<ILegendDataPointsPolicyProvider> { }, _pluginType);
            }

            return _default;
        }

        public DataPointsPolicyBuilders(List<ILegendDataPointsPolicyProvider> builderHolders, string pluginType) : base(builderHolders, pluginType)
        {
        }

        /// <summary>
        /// Plugins that are not data-point policy providers resolve to null.
        /// </summary>
        protected override ILegendDataPointsPolicyProvider CreateModel(IPluginInfo obj)
        {
            if (obj is ILegendDataPointsPolicyProvider)
            {
                return (ILegendDataPointsPolicyProvider)obj;
            }

            return null;
        }

        public ILegendPointViewsProvider _dataPointsPolicy(ILegend item, List<IPlugin> pluginDefinitions, PluginRegistry pluginCollection)
        {
            var plugins = ResolveOptions(pluginDefinitions, pluginCollection);
            foreach (var plugin in plugins)
            {
                var policy = plugin.Item._buildDataPointsPolicy(item);
                if (policy != null)
                {
                    return policy;
                }
            }

            // Reached when no plugin resolves or every plugin returns null. The static readonly
            // default is never null, so this method never returns null.
            return DefaultDataPointsPolicy._legendDataPointsPolicy;
        }
    }
}
