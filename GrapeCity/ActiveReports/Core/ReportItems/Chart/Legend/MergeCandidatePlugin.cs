/*
 * Merge policy that pulls every CartesianLegendSource out of the legend list, groups them and puts
 * the result back where the first of them stood. It offers itself only when such a legend is
 * present, and _defaultPlugin is the shared instance, named "grouping" with priority 0.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class MergeCandidatePlugin : LegendMergerBase, IPluginInfo, IInterfaceQueryable
    {
        private string _name;

        private string _type;

        private double _priority;

        public MergeCandidatePlugin()
        {
            name = "grouping";
            type = "";
            priority = 0;
        }

        public static readonly MergeCandidatePlugin _defaultPlugin = new MergeCandidatePlugin();

        public override ILegendMergePolicy _buildLegendMergePolicy(List<ILegend> legends)
        {
            // With no Cartesian legend present, null is returned and this plugin takes no part in
            // merging.
            if (ArrayExtensions.AnyMatches(legends, (legend) => legend is CartesianLegendSource))
                return this;
            return null;
        }

        public override List<ILegend> _merge(List<ILegend> legends, ILegendOptionPickPolicy pickPolicy)
        {
            List<ILegend> result = new List<ILegend>();
            List<ILegend> candidates = new List<ILegend>();
            // Every legend before the first candidate has already been copied into result, so its
            // index in the input list is also the right insertion point in result.
            int insertIndex = -1;
            for (int i = 0; i < legends.Count; i++) {
                ILegend legend = ArrayExtensions.Get(legends, i);
                if (legend is CartesianLegendSource) {
                    if (insertIndex == -1)
                        insertIndex = i;
                    ArrayExtensions.Append(candidates, legend as CartesianLegendSource);
                    continue;
                }

                ArrayExtensions.Append(result, legend);
            }

            if (insertIndex == -1)
                return result;
            List<ILegend> grouped = GroupMergeableDefinitions(candidates);
            // One group is inserted as is and several are wrapped in a LegendGroup; for [A, C1, B,
            // C2] the result is [A, B] with the grouping inserted at index 1. If grouping yields
            // nothing, the candidates are dropped.
            if (grouped.Count == 1) {
                ArrayExtensions.splice(result, insertIndex, 0, ArrayExtensions.Get(grouped, 0));
            }
            else {
                if (grouped.Count > 1) {
                    ArrayExtensions.splice(result, insertIndex, 0, new LegendGroup(grouped));
                }
            }

            return result;
        }

        public string name
        {
            get { return _name; }
            private set { _name = value; }
        }

        public string type
        {
            get { return _type; }
            private set { _type = value; }
        }

        public double priority
        {
            get { return _priority; }
            private set { _priority = value; }
        }
    }
}
