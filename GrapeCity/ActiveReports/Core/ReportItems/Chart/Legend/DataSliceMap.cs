/*
 * Pairs a data slice with a by-name store of calculated values. The store starts empty and can be
 * replaced only inside the class, and the slice is fixed at construction.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// @internal
    internal class DataSliceMap : IDataSliceLookup
    {
        private BucketDictionary<string, ChartValue> values = new BucketDictionary<string, ChartValue>();
        private IDataSlice dataSlices;
        /// <summary>
        /// Calculated fields
        /// </summary>
        public BucketDictionary<string, ChartValue> ValuesByName {
            get{ return values; }
            private set{ values = value; }
        }
        public IDataSlice _dataSlices {
            get{ return dataSlices; }
            private set{ dataSlices = value; }
        }
        /// <summary>
        /// Accepts the holder type but stores it as the narrower IDataSlice that _dataSlices
        /// exposes.
        /// </summary>
        public DataSliceMap(IItemsDataSourceHolder dataSlices)
        {
            this._dataSlices = dataSlices;
        }
    }
}
