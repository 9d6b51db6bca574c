/*
 * Represents one group in a tree of grouped chart data. It holds the group key, the slice of items
 * in that group, a link to its parent and a list of child groups. Calculated values are stored by
 * name, next to a list of field definitions.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    /// @internal
    internal class ChartDataNode : IDataSourceSlices, ITreeNode<IDataSourceSlices>, IKeyed<ChartValue>
    {
        private ChartValue groupKey;
        /// <summary>
        /// Starts empty and can be replaced only from inside this class.
        /// </summary>
        private BucketDictionary<string, ChartValue> values = new BucketDictionary<string, ChartValue>();
        private List<IDataFieldDefinition> definitionList;
        private readonly IItemsDataSourceHolder dataSlices;
        /// <summary>
        /// Starts empty and is returned as the same list by _getChildren, so children are added
        /// through that list rather than through a setter.
        /// </summary>
        private readonly List<IDataSourceSlices> children = new List<IDataSourceSlices>();
        private readonly IDataSourceSlices parent;
        /// <summary>
        /// Group key
        /// </summary>
        public ChartValue Key {
            get{ return groupKey; }
            private set{ groupKey = value; }
        }
        /// <summary>
        /// Calculated fields
        /// </summary>
        public BucketDictionary<string, ChartValue> ValuesByName {
            get{ return values; }
            private set{ values = value; }
        }
        /// <summary>
        /// Computed fields definitions
        /// </summary>
        public List<IDataFieldDefinition> definitions {
            get{ return definitionList; }
            private set{ definitionList = value; }
        }
        public ChartDataNode(ChartValue key, IItemsDataSourceHolder dataSlices, IDataSourceSlices parent, List<IDataFieldDefinition> definitions)
        {
            Key = key;
            this.dataSlices = dataSlices;
            this.definitions = definitions;
            this.parent = parent;
        }
        /// <summary>
        /// Grouped data slices
        /// </summary>
        public IDataSlice _dataSlices {
            // Returns the same object as _getDataSlices, typed as IDataSlice.
            get { return this.dataSlices; }
        }
        public List<IDataSourceSlices> _getChildren() { return this.children; }
        public IDataSourceSlices _getParent() { return this.parent; }
        public IItemsDataSourceHolder _getDataSlices() { return this.dataSlices; }
    }
}
