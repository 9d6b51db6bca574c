/*
 * Adds item sorting to the legend base. SortLegendItems orders the host's items in place by their
 * sort values, following the plot definition's sort definition. Without a sort definition the
 * items are left as they are.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class SortedLegendBase<TPlot, TDef> : LegendBase2<TPlot, TDef> where TPlot : IItemizedLegendDataModel, ILegendDefinitionHost where TDef : ILegendItem
    {
        public SortedLegendBase(TPlot legendDataSource, TDef plotDefinition) : base(legendDataSource, plotDefinition)
        {
        }

        protected void SortLegendItems()
        {
            var sortDefinition = plotDefinition._getSortDefinition();
            if (sortDefinition != null)
            {
                // An aggregated sort needs a sort-value policy built from the plot area's plugins.
                // When none is built, the method returns and the items keep their current order.
                if (sortDefinition is IAggregatedSortDefinition)
                {
                    var source = legendDataSource;
                    var plugins = source._getDefinition()._getPlotDefinition()._getPlotAreaOption().plugins;
                    var pluginCollection = source._getDefinition()._pluginCollection;
                    if (LegendBuilders._default()._buildLegendItemSortValuePolicy(plugins, pluginCollection) == null)
                    {
                        return;
                    }
                }

                ArrayExtensions.SortWith(legendDataSource._items(), new Func<ILegendItemData, ILegendItemData, double>((b, c) =>
                {
                    // Every item is cast to RelatedPointLegendItem, so any other item type throws
                    // InvalidCastException.
                    var pointA = (RelatedPointLegendItem)b;
                    var pointB = (RelatedPointLegendItem)c;
                    var value = DataValueComparer._defaultDataValueTypeComparer._compare(pointA._getSortValue(), pointB._getSortValue());
                    // A descending sort flips the sign and clamps the result to ±1, while zero
                    // stays zero so equal values stay tied: a compare result of 2.5 becomes -1.
                    if (!sortDefinition._isAscending)
                    {
                        if (value > 0.0)
                        {
                            value = -1.0;
                        }
                        else if (value < 0.0)
                        {
                            value = 1.0;
                        }
                    }

                    return value;
                }));
            }
        }
    }
}
