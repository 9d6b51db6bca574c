/*
 * Merge policy that acts only when the legend list holds both a range-bar legend and a horizontal
 * box-and-whisker legend; it then merges them by combining legend items through
 * CombineLegendItems. _defaultPlugin is the shared instance, with the same type string as the
 * options-driven strategy but priority 0 instead of 1.
 */
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SeriesLegendMergePlugin : LegendMergerBase, IPluginInfo, IInterfaceQueryable
    {
        private string _name;

        private string _type;

        private double _priority;

        public SeriesLegendMergePlugin()
        {
            name = "SimpleChartLegendMergeStrategy";
            type = "chart-legend-merge-strategy";
            priority = 0;
        }

        public static readonly SeriesLegendMergePlugin _defaultPlugin = new SeriesLegendMergePlugin();

        public override ILegendMergePolicy _buildLegendMergePolicy(List<ILegend> legends)
        {
            // Both legend types must be present; with either missing, null is returned and this
            // strategy is not used.
            if (HasDefaultLegend(legends) && HasAlternateLegend(legends))
                return this;
            return null;
        }

        private bool HasDefaultLegend(List<ILegend> legends)
        {
            return ArrayExtensions.AnyMatches(legends, (legend) => LegendHelper._isType(legend, LegendType.rangebar));
        }

        private bool HasAlternateLegend(List<ILegend> legends)
        {
            return ArrayExtensions.AnyMatches(legends, (legend) => LegendHelper._isType(legend, LegendType.horizontalboxandwhisker));
        }

        /// <summary>
        /// The pick policy is ignored here; merging depends only on the legends themselves, passed
        /// to CombineLegendItems after slice.
        /// </summary>
        public override List<ILegend> _merge(List<ILegend> legends, ILegendOptionPickPolicy pickPolicy)
        {
            List<ILegend> result = ArrayExtensions.slice(legends);
            return CombineLegendItems(result);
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
