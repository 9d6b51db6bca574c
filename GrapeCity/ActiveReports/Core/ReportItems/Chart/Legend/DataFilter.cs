/*
 * Narrows a data view to the item indexes that a filter accepts, leaving the underlying items
 * untouched. _filter wraps the owner and the input data in a FilterContext, whose IncludesIndex
 * decides index by index. MatchesFilter chooses how a single value is tested, based on the
 * definition's operator and name.
 */
using System;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal partial class DataFilter
    {
        private List<string> dimensions;
        private IFilterDefinition filterDefinition;
        private readonly IFilterPolicy dimensionFilter;
        private readonly IFilterPolicy measureFilter;
        public DataFilter(IFilterDefinition _filter, List<string> dimensions, IFilterPolicy dimensionFilter, IFilterPolicy measureFilter)
        {
            filterDefinition = _filter;
            this.dimensionFilter = dimensionFilter;
            this.measureFilter = measureFilter;
            this.dimensions = dimensions;
        }
        public IItemsDataSourceHolder _filter(IItemsDataSourceHolder data)
        {
            var _res = new FilterContext();
            _res.Owner = this;
            _res.Data = data;
            // With no filter definition, or with an empty dimension list, the input holder is
            // returned unchanged instead of being wrapped.
            if (filterDefinition != null && dimensions.Count != 0)
            {
                // Filters a copy of the index list, so the input's indexes stay as they were; the
                // new DataSlice shares the same items source.
                List<int> _filteredIndexes = ArrayExtensions.filter(ArrayExtensions.slice(_res.Data._indexes), new Func<int, bool>(_res.IncludesIndex));
                return new DataSlice(_res.Data._itemsDataSource, _filteredIndexes);
            }
            return _res.Data;
        }
        private bool MatchesFilter(object v, string fieldName)
        {
            var _data = DataValueAccessor._dataValue(v, fieldName);
            // For the first operator, the definition name picks the measure policy or the
            // dimension policy; any other name only requires the field value to be non-null.
            if (filterDefinition._operator == ResourceStrings.LookupString("", 59795))
            {
                if (filterDefinition.Name == ResourceStrings.LookupString("", 57993))
                {
                    return measureFilter.filter(v, fieldName);
                }
                else if (filterDefinition.Name == ResourceStrings.LookupString("", 61998))
                {
                    return dimensionFilter.filter(v, fieldName);
                }
                return _data != null;
            }
            else if (filterDefinition._operator == ResourceStrings.LookupString("", 62055))
            {
                return ValueExistsFilter.Instance.filter(v, fieldName);
            }
            // An operator other than the two recognized ones raises a ChartException2.
            throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(16));
        }
        private sealed partial class FilterContext
        {
            public DataFilter Owner;
            public IItemsDataSourceHolder Data;
        }
    }
}
