/*
 * Merge policy that always applies and merges legends as directed by the options in the pick
 * policy. Each option in _mergeOptions runs in turn on the previous option's result. For one
 * option, each merge rule picks a legend by plot name and legend type; the first non-empty legend
 * picked becomes the anchor, later ones are removed, and the anchor's slot receives the merged
 * output. Color, size and lightness encoding legends go through GroupMergeableItems, the others
 * are combined, grouped by definition and wrapped by type. Its priority is 1, against 0 for the
 * series strategy of the same type.
 */
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OptionsLegendMergePlugin : LegendMergerBase, IPluginInfo, IInterfaceQueryable
    {
        private string _name;

        private string _type;

        private double _priority;

        public OptionsLegendMergePlugin()
        {
            name = "DefaultChartLegendMergeStrategy";
            type = "chart-legend-merge-strategy";
            priority = 1;
        }

        public static readonly OptionsLegendMergePlugin _defaultPlugin = new OptionsLegendMergePlugin();

        public override ILegendMergePolicy _buildLegendMergePolicy(List<ILegend> legends) => this;

        public override List<ILegend> _merge(List<ILegend> legends, ILegendOptionPickPolicy pickPolicy)
        {
            List<ILegend> result = ArrayExtensions.slice(legends);
            foreach (ILegendOptions option in pickPolicy._mergeOptions)
            {
                result = MergeOption(result, option);
            }

            return result;
        }

        private List<ILegend> MergeOption(List<ILegend> legends, ILegendOptions option)
        {
            List<ILegend> result = ArrayExtensions.slice(legends);
            List<ILegend> encodingItems = new List<ILegend>();
            List<ILegend> otherItems = new List<ILegend>();
            ILegend anchor = null;
            foreach (LegendItem6 rule in option.merge)
            {
                // Only legends that host a definition can match; the first one whose plot option
                // name equals rule.plotName and whose type matches is taken, and a rule that
                // matches nothing is skipped.
                int index = HashHelper._findIndex(result, (ILegend legend) => legend is ILegendDefinitionHost && legend._getDefinition()._getPlotDefinition()._plotOption.name == rule.plotName && LegendHelper._isType(legend, rule.type));
                if (index == -1) continue;
                ILegend found = ArrayExtensions.Get(result, index);
                // An EmptyLegendSource stays where it is and is neither an anchor nor collected.
                if (!(found is EmptyLegendSource)) {
                    if (anchor == null) {
                        anchor = found;
                    }
                    else {
                        ArrayExtensions.splice(result, index, 1); // 削除
                    }

                    if (found is IColorLegendDataModel || found is ISizeEncodingModel || found is ILightnessEncodingModel) {
                        ArrayExtensions.Append(encodingItems, found);
                    }
                    else {
                        ArrayExtensions.Append(otherItems, found);
                    }
                }
            }

            if (anchor == null) {
                return result;
            }

            // Removing later-found legends can shift the anchor if they stood before it, so its
            // index is looked up again here.
            int anchorIndex = ArrayExtensions.indexOf(result, anchor);
            List<ILegend> groupedItems = GroupMergeableItems(encodingItems);
            List<ILegend> arrangedItems = ArrangeLegendItems(otherItems);
            // The anchor is removed and replacements are inserted at its slot; each insert at the
            // same index pushes the earlier one right. A color anchor therefore ends up with the
            // grouped encoding items before the LegendGroup; any other anchor gets the LegendGroup
            // first.
            ArrayExtensions.splice(result, anchorIndex, 1);
            if (anchor is IColorLegendDataModel) {
                if (arrangedItems.Count > 0) {
                    ArrayExtensions.splice(result, anchorIndex, 0, new LegendGroup(arrangedItems));
                }

                if (groupedItems.Count > 0) {
                    ArrayExtensions.splice(result, anchorIndex, 0, ArrayExtensions.toArray(groupedItems));
                }

                return result;
            }

            if (groupedItems.Count > 0) {
                ArrayExtensions.splice(result, anchorIndex, 0, ArrayExtensions.toArray(groupedItems));
            }

            if (arrangedItems.Count > 0) {
                ArrayExtensions.splice(result, anchorIndex, 0, new LegendGroup(arrangedItems));
            }

            return result;
        }

        private List<ILegend> ArrangeLegendItems(List<ILegend> legends)
        {
            // Order matters: items are combined first, then grouped by definition, and only then
            // wrapped by type.
            List<ILegend> result = ArrayExtensions.slice(legends);
            result = CombineLegendItems(result);
            result = GroupMergeableDefinitions(result);
            result = WrapLegendItemsByType(result);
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
