/*
 * Supplies the sort value for a legend item when the legend is sorted by an aggregate. The
 * constructor fills name, priority and type from ResourceStrings and EmbeddedArrays, and
 * queryInterface hands back the instance for three looked-up interface names. _buildSortValue
 * gathers one data slice per point view related to an itemized legend item. It merges those slices
 * through MergeDataSlices and passes the result to the default aggregate dispatcher, together with
 * the sort definition's data field and aggregate. Any other kind of legend item or sort order
 * gives null.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    class LegendAggregateSortPlugin : ISortValueBuilder, ISortValuePolicyProvider, IInterfaceQueryable, IPluginInfo
    {
        public LegendAggregateSortPlugin()
        {
            name  = ResourceStrings.LookupString("", 57943);
            priority = EmbeddedArrays.GetDouble(0);
            type = ResourceStrings.LookupString("", 63049);
        }

        /// <summary>
        /// Shared instance, built once when the class is first used.
        /// </summary>
        public static readonly LegendAggregateSortPlugin defaultPlugin = new LegendAggregateSortPlugin();


        /// <summary>
        /// The plugin is its own sort value builder, so the policy is this same object.
        /// </summary>
        public ISortValueBuilder _buildSortValuePolicy()
        {
            return this;
        }

        /// <summary>
        /// keep origin row orders
        /// combine all _itemsDatasource data into one _itemsDatasoure
        /// </summary>
        private IDataSlice MergeDataSlices(List<IDataSlice> slices)
        {
            // Row indexes are gathered in the order the slices arrive, and duplicates are kept.
            // For example, slices [0,2] and [1] that share a schema give [0,2,1].
            List<int> indexes = new List<int>();
            IItemsDataSource itemsDataSource = null;

            foreach(IDataSlice slice in slices)
            {
                // Slices that are not DataSlice instances add no rows.
                if(!( slice is DataSlice ))
                {
                    continue;
                }

                DataSlice dataSlice = slice as DataSlice;

                // The first DataSlice found fixes the data source. A later slice whose schema
                // differs from that source's is skipped whole, not merged.
                if(itemsDataSource != null && !dataSlice._itemsDataSource._schema.equalsWith(itemsDataSource._schema))
                {
                    continue;
                }

                itemsDataSource = dataSlice._itemsDataSource;

                foreach(int index in ( slice as DataSlice )._indexes)
                {
                    ArrayExtensions.Append(indexes,new int[] { index });
                }
            }

            // An empty list, or one with no DataSlice, yields null rather than an empty slice.
            if(itemsDataSource != null)
            {
                return new DataSlice(itemsDataSource,indexes);
            }

            return null;
        }
        public ChartValue _buildSortValue(ILegendItemData legendItem , ISortOrder sortOrder)
        {
            if(legendItem is IItemizedLegendItem)
            {
                if(sortOrder is IAggregatedSortDefinition)
                {
                    IAggregatedSortDefinition sortDefinition = sortOrder as IAggregatedSortDefinition;
                    IItemizedLegendItem itemizedItem = legendItem as IItemizedLegendItem;
                    List<IPointView2> pointViews = itemizedItem._getRelatedPointViews();
                    // Every related point view gives one slice, and all of them are merged before
                    // aggregating.
                    IDataSlice dataSlice = MergeDataSlices(ArrayExtensions.Map(pointViews,(IPointView2 pointView) => pointView._getDataSlices()));
                    return AggregateDispatcher._defaultAggregate._aggregate(dataSlice , sortDefinition._dataField , sortDefinition._aggregate);
                }
            }

            return null;
        }
        public string name {get;private set;}
        public string type {get;private set;}
        public double priority {get;private set;}



        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if(interfaceName == ResourceStrings.LookupString("",60824) || interfaceName == ResourceStrings.LookupString("",63625) || interfaceName == ResourceStrings.LookupString("",63102))
            {
                return this;
            }

            return null;
        }
    }
}
