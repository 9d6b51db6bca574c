/*
 * Picks a tick label layout policy for an axis from the resolved plugin builders. The first
 * non-null policy a builder returns is used, and AxisLabelLayout2 is the fallback when none
 * returns one.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.expr;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.ii;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TickLabelLayoutBuilder : PluginModelResolver<ITickLabelLayoutPolicyBuilder>
    {
        private static TickLabelLayoutBuilder defaultBuilders;

        public const string _pluginType = "TickLabelLayout";
        /// <summary>
        /// The shared default instance is created lazily with an empty builder list. The
        /// synchronized attribute serializes calls, so concurrent first calls create only one
        /// instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            public static TickLabelLayoutBuilder _defaultBuilders()
        {
            if (defaultBuilders is null) defaultBuilders = new TickLabelLayoutBuilder(new List<ITickLabelLayoutPolicyBuilder>(), ResourceStrings.LookupString("", 59826));

            return defaultBuilders;
        }

        public TickLabelLayoutBuilder(List<ITickLabelLayoutPolicyBuilder> builders, string name) : base(builders, name)
        {
        }

        protected override ITickLabelLayoutPolicyBuilder CreateModel(IPluginInfo plugin)
        {
            // Plugins of any other type resolve to null.
            if (plugin is ITickLabelLayoutPolicyBuilder) return plugin as ITickLabelLayoutPolicyBuilder;

            return null;
        }

        public ITickLabelLayoutPolicy _tickLabelLayoutPolicy(IAxisView axisView, List<IPlugin> plugins, PluginRegistry registry)
        {
            // Options are tried in the order ResolveOptions yields them, so that order decides
            // which builder takes precedence.
            foreach (var item in ResolveOptions(plugins, registry))
            {
                var policy = item.Item._buildTickLabelLayoutPolicy(axisView, item.option);

                if (policy != null) return policy;
            }
            return new AxisLabelLayout2();
        }
    }
}
