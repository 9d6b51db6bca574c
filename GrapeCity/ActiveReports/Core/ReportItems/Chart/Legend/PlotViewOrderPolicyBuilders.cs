/*
 * Selects the policy that orders a chart's plot views. PlotViewOrderPolicyBuilders is a shared
 * resolver created lazily under a lock, starting from an empty builder list.
 * _findPlotViewOrderPolicy walks the options that ResolveOptions yields for a plugin list and
 * optional registry. It asks each builder to build a policy for the given chart view and returns
 * the first non-null one. It returns null when none applies, so the caller decides what happens
 * without an ordering policy.
 */
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.Core.Common.JavaAdapter;
using GrapeCity.Core.Common.JavaAdapter.Annotation;
using GrapeCity.DataVisualization.Core.Common;
using GrapeCity.Core.Common.JavaAdapter.Ref;

using System.Numerics;
using System.Collections.Generic;
using System.Collections.Concurrent;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend 
{
    /// <summary>
    /// PlotViewOrderPolicies: Stores all the buildIns or extended PlotOrder policy and select available policy
    /// </summary>
    internal class PlotViewOrderPolicyBuilders : PluginModelResolver<IPlotViewOrderPolicyBuilder>
    {
        /// <summary>
        /// Shared resolver, built on the first call to the factory below; the Synchronized
        /// attribute locks on the type, so only one instance is created.
        /// </summary>
        private static PlotViewOrderPolicyBuilders instance;
        public const string _pluginType = "PlotOrderPolicy";
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static PlotViewOrderPolicyBuilders _buildInPlotViewOrderPolicyBuilders()
        {
            if (instance == null)
            {
                // The list starts empty, so any ordering policy comes from the options that
                // ResolveOptions yields.
                instance = new PlotViewOrderPolicyBuilders(new List<IPlotViewOrderPolicyBuilder>
                {
                   
                },"");
            }
            return instance;
        }
        public PlotViewOrderPolicyBuilders(List<IPlotViewOrderPolicyBuilder> builders,string name) : base(builders,name)
        {
        }
        protected override IPlotViewOrderPolicyBuilder CreateModel(IPluginInfo info)
        {
            // Only plugin infos that already implement IPlotViewOrderPolicyBuilder become models;
            // anything else maps to null.
            return info is IPlotViewOrderPolicyBuilder ? (IPlotViewOrderPolicyBuilder)(info as IPlotViewOrderPolicyBuilder) : null;
        }

        /// <summary>
        /// _findPlotViewOrderPolicy
        /// </summary>
        /// <param name="chart">
        /// type:ICoordinateSystemView
        /// </param>
        /// <param name="list">
        /// type:List&lt;IPlugin&gt;
        /// </param>
        /// <param name="context">
        /// type:PluginRegistry=null
        /// </param>
        /// <returns>
        /// type:IPlotViewOrderPolicy
        /// </returns>
        public IPlotViewOrderPolicy _findPlotViewOrderPolicy(ICoordinateSystemView chart,List<IPlugin> list,PluginRegistry context = null)
        {
            // Builders are asked in resolved order, and one that returns null passes the chart on
            // to the next.
            foreach (OrderedOption<IPlotViewOrderPolicyBuilder> option in ResolveOptions(list,context))
            {
                IPlotViewOrderPolicy policy = option.Item._buildPlotViewOrderPolicy(chart);
                if (policy != null)
                {
                    return policy;
                }
            }
            return null;
        }
    }
}
