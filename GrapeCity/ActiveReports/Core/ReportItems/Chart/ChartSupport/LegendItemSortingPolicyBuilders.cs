/*
 * Registry of legend item sorting policies for the LegendItemSortingPolicy plugin type. It has one
 * lazily built default instance holding the series policy and the itemized policy.
 * itemizedLegendSorter walks the policies that nrl yields and returns the first builder that
 * accepts the series. If none does, it falls back to the itemized policy.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class LegendItemSortingPolicyBuilders : ctc<ILegendItemSortingPolicy>
    {
        private static LegendItemSortingPolicyBuilders singleton;
        public const string _pluginType = "LegendItemSortingPolicy";

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static LegendItemSortingPolicyBuilders _defaultBuildInLegendItemSortingPolicyBuilders()
        {
            if (singleton == null)
            {
                // The series policy is listed before the itemized policy, and both are the shared
                // static instances.
                singleton = new LegendItemSortingPolicyBuilders(new List<ILegendItemSortingPolicy>
                                    {
                                        SeriesLegendItemSortingPolicy._defaultLegendItemSortingPolicy,
                                        ItemizedLegendItemSortingPolicy._defaultLegendItemSortingPolicy
                                    },
                                    "LegendItemSortingPolicy");
            }

            return singleton;
        }

        public LegendItemSortingPolicyBuilders(List<ILegendItemSortingPolicy> plugins, string type)
            : base(plugins, type)
        {
        }

        protected override ILegendItemSortingPolicy __nd22ac7780c3e6822dc147a2d(ctg plugin)
        {
            // Any plugin that does not implement ILegendItemSortingPolicy maps to null.
            return plugin is ILegendItemSortingPolicy ? (ILegendItemSortingPolicy)plugin : null;
        }
		
        public ILegendItemBuilder itemizedLegendSorter(cck series, List<AxisPlugin> specifiedPlugins, ElementRegistry predicate = null)
        {
            // Each policy's build returns the policy itself or null, and the first non-null result
            // ends the search.
            foreach (var policy in this.nrl(specifiedPlugins, predicate))
            {
                ILegendItemBuilder policy2 = policy.item.build(series);
                if (policy2 != null)
                {
                    return policy2;
                }
            }
            // When no policy accepts the series, or nrl yields none, the itemized policy is
            // returned, so this method never returns null.
            return ItemizedLegendItemSortingPolicy._defaultLegendItemSortingPolicy;
        }
    }
}
