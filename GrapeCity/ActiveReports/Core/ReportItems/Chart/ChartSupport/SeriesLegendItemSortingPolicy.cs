/*
 * Legend item sorting policy for cdv or cio series, shared as one instance. Only the Descending
 * order acts, passing the list to ph.reverse; every other order returns the items as given.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class SeriesLegendItemSortingPolicy : ILegendItemBuilder, ChartRenderState, ILegendItemSortingPolicy
    {
        public static readonly SeriesLegendItemSortingPolicy _defaultLegendItemSortingPolicy = new SeriesLegendItemSortingPolicy();

        protected SeriesLegendItemSortingPolicy()
        {
        }

        public ILegendItemBuilder build(cck series)
        {
            // Returns itself for cdv or cio series and null otherwise, letting the registry try
            // other policies.
            return series is cdv || series is cio ? this : null;
        }

        public List<ILegendItem> sort(due series, List<ILegendItem> items, zj orderOptions)
        {
            var sortOrder = orderOptions.sortOrder;
            switch (sortOrder)
            {
                case SortOrder.Descending:
                    ph.reverse(items);
                    break;
            }
            return items;
        }

        public ChartRenderState queryInterface(string pluginType)
        {
            // Matches only the exact LegendItemSortingPolicy type string.
            return pluginType == "LegendItemSortingPolicy" ? this : null;
        }
    }
}
