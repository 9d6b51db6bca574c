/*
 * Legend item sorting policy for series that implement ILegendItemData, held as one shared
 * instance. build claims such series, and sort orders their items by the requested sort order.
 * queryInterface answers only to the LegendItemSortingPolicy plugin type.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class ItemizedLegendItemSortingPolicy : ILegendItemBuilder, ChartRenderState, ILegendItemSortingPolicy
    {
        public static readonly ItemizedLegendItemSortingPolicy _defaultLegendItemSortingPolicy = new ItemizedLegendItemSortingPolicy();

        protected ItemizedLegendItemSortingPolicy()
        {
        }

        public ILegendItemBuilder build(cck series)
        {
            // Returns itself as the builder for ILegendItemData series and null for any other
            // series, so a caller can move on to the next policy.
            return series is ILegendItemData ? this : null;
        }

        public List<ILegendItem> sort(due series, List<ILegendItem> items, zj orderOptions)
        {
            // Ascending and Descending compare item titles through pw.localeCompare, treating a
            // null title as an empty string; Descending swaps the operands. Reversed passes the
            // list to ph.reverse, and any other order leaves the list as it is.
            var sortOrder = orderOptions.sortOrder;
            switch (sortOrder)
            {
                case SortOrder.Reversed:
                    ph.reverse(items);
                    break;
                case SortOrder.Ascending:
                    ph.sort(items, (first, second) =>
                               pw.localeCompare(first._getTitle() ?? "", second._getTitle() ?? ""));
                    break;
                case SortOrder.Descending:
                    ph.sort(items, (first, second) =>
                               pw.localeCompare(second._getTitle() ?? "", first._getTitle() ?? ""));
                    break;
            }
            // The same list reference that was passed in is returned.
            return items;
        }

        public ChartRenderState queryInterface(string pluginType)
        {
            return pluginType == "LegendItemSortingPolicy" ? this : null;
        }
    }
}
