/*
 * Reorders a data view by sorting a copy of its item indexes, leaving the items source shared and
 * unchanged. SortContext and ComparisonContext carry the sorter and the data into the comparison
 * delegates. The compared field comes from an aggregated sort definition when one is given,
 * otherwise from the root data field definition. CompareItems then applies the sort direction.
 */
using System;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataSorter
    {
        private ISortOrder sortDefinition;
        private IDataFieldDefinition dataRootDefinition;
        public DataSorter(ISortOrder sortDefinition, IDataFieldDefinition dataRootDefinition)
        {
            this.sortDefinition = sortDefinition;
            this.dataRootDefinition = dataRootDefinition;
        }
        public IItemsDataSourceHolder _sort(IItemsDataSourceHolder data)
        {
            var _res = new SortContext();
            _res.Sorter = this;
            _res.Data = data;
            // With no sort definition the input holder comes back as is. With one, a new DataSlice
            // is always returned, even when neither branch sorts and the indexes keep their
            // original order.
            if (sortDefinition != null)
            {
                List<int> _sortedIndexes = ArrayExtensions.slice(_res.Data._indexes);
                if (sortDefinition is IAggregatedSortDefinition)
                {
                    var _sortClosure = new ComparisonContext();
                    _sortClosure.Definition = sortDefinition as IAggregatedSortDefinition;
                    _sortClosure.Parent = _res;
                    ArrayExtensions.SortWith(_sortedIndexes, new Func<int, int, double>(_sortClosure.CompareByDefinition));
                }
                else if (dataRootDefinition != null)
                {
                    ArrayExtensions.SortWith(_sortedIndexes, new Func<int, int, double>(_res.CompareIndices));
                }
                return new DataSlice(_res.Data._itemsDataSource, _sortedIndexes);
            }
            return _res.Data;
        }
        /// <summary>
        /// Ascending order passes the comparer's result through. Descending order maps any positive
        /// result to one stored constant and any negative result to another, while a zero result,
        /// meaning equal items, is returned unchanged.
        /// </summary>
        private double CompareItems(object a, object b, IDataField dataField, ISortOrder sortDefinition)
        {
            var _res = ValueComparer2._defaultComparer._compare(a, b, dataField);
            if (!sortDefinition._isAscending)
            {
                if (_res > EmbeddedArrays.GetDouble(0))
                {
                    return EmbeddedArrays.GetDouble(25);
                }
                else if (_res < EmbeddedArrays.GetDouble(0))
                {
                    return EmbeddedArrays.GetDouble(1);
                }
            }
            return _res;
        }
        private sealed class SortContext
        {
            public DataSorter Sorter;
            public IItemsDataSourceHolder Data;
            internal double CompareIndices(int x, int y)
            {
                // Resolves the field from dataRootDefinition again on every comparison.
                return Sorter.CompareItems(ArrayExtensions.Get<object>(Data._itemsDataSource._items, x), ArrayExtensions.Get<object>(Data._itemsDataSource._items, y), Sorter.dataRootDefinition._getDataField(), Sorter.sortDefinition);
            }
        }
        private sealed class ComparisonContext
        {
            public IAggregatedSortDefinition Definition;
            public SortContext Parent;
            internal double CompareByDefinition(int x, int y)
            {
                return Parent.Sorter.CompareItems(ArrayExtensions.Get<object>(Parent.Data._itemsDataSource._items, x), ArrayExtensions.Get<object>(Parent.Data._itemsDataSource._items, y), Definition._dataField, Parent.Sorter.sortDefinition);
            }
        }
    }
}
