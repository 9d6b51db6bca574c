/*
 * Resolves text style policies for chart data labels. DefaultBuilders is a shared resolver created
 * lazily under a lock, starting from an empty builder list. _dataLabelTextStylePolicy walks the
 * options that ResolveOptions yields for a plugin list and registry. It asks each builder for a
 * policy for the given label and returns the first non-null one. When no builder produces a policy
 * it returns null, so callers must handle a missing policy.
 */
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.Core.Common.JavaAdapter;
using GrapeCity.Core.Common.JavaAdapter.Annotation;
using GrapeCity.Core.Common.JavaAdapter.Ref;
using GrapeCity.DataVisualization.Core.Paths;
using GrapeCity.DataVisualization.Core.Common;
using GrapeCity.DataVisualization.Core.Strings;
using GrapeCity.DataVisualization.Options;
using System.Numerics;
using System.Collections.Generic;
using System.Collections.Concurrent;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend 
{
    /// <summary>
    /// DataLabelTextStyles
    /// </summary>
    internal class DefaultBuilders : PluginModelResolver<ILabelTextStylePolicyBuilder>
    {
        public const string _pluginType = "DataLabelTextStylePolicy";
        /// <summary>
        /// Shared resolver, built on the first call to the factory below; the Synchronized
        /// attribute locks on the type, so only one instance is created.
        /// </summary>
        private static DefaultBuilders instance;
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static DefaultBuilders _defaultBuilders()
        {
            if (instance == null)
            {
                // No built-in builders are supplied, so any policy must come from the options that
                // ResolveOptions yields.
                instance = new DefaultBuilders(new List<ILabelTextStylePolicyBuilder>
                {
                    
                },"");
            }
            return instance;
        }
        public DefaultBuilders(List<ILabelTextStylePolicyBuilder> builders,string name) : base(builders,name)
        {
        }
    protected override ILabelTextStylePolicyBuilder CreateModel(IPluginInfo info)
        {
            // Only plugin infos that already implement ILabelTextStylePolicyBuilder become models;
            // all others map to null.
            return info is ILabelTextStylePolicyBuilder ? (ILabelTextStylePolicyBuilder)(info as ILabelTextStylePolicyBuilder) : null;
        }

        /// <summary>
        /// _dataLabelTextStylePolicy
        /// </summary>
        /// <param name="label">
        /// type:ILabelView
        /// </param>
        /// <param name="list">
        /// type:List&lt;IPlugin&gt;
        /// </param>
        /// <param name="context">
        /// type:PluginRegistry
        /// </param>
        /// <returns>
        /// type:ITextStyleBuilder
        /// </returns>
        public ITextStyleBuilder _dataLabelTextStylePolicy(ILabelView label,List<IPlugin> list,PluginRegistry context)
        {
            // The first builder, in resolved order, that returns a policy for this label wins.
            foreach (OrderedOption<ILabelTextStylePolicyBuilder> option in ResolveOptions(list,context))
            {
                ITextStyleBuilder policy = option.Item._buildDataLabelTextStylePolicy(label);
                if (policy != null)
                {
                    return policy;
                }
            }
            return null;
        }
    }
}
