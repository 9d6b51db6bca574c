/*
 * Narrows a data slice to the items that satisfy a tree of filter conditions. _filter walks the
 * slice's index list, looks each item up in the shared items source and evaluates the definition
 * against it. EvaluateCondition recurses through groups and combines their results, and
 * EvaluateExpression applies one filter function to one field value. A null result at any level
 * means the condition does not apply, and such items are kept.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System;
    using System.Collections.Generic;

    /// @internal
    internal class ChartDataFilter
    {
        private readonly IFilterDefinition filterDefinition;

        public ChartDataFilter(IFilterDefinition filterDefinition)
        {
            this.filterDefinition = filterDefinition;
        }

        /// <summary>
        /// Filters the data slices in given data slices by applying the filter definition.
        /// </summary>
        /// <param name="dataSlices"></param>
        /// <returns></returns>
        public IItemsDataSourceHolder _filter(IItemsDataSourceHolder dataSlices)
        {
            // Without a definition the input is returned unchanged rather than as a new slice.
            if (filterDefinition == null)
            {
                return dataSlices;
            }

            List<int> indexes = ArrayExtensions.filter(ArrayExtensions.slice(dataSlices._indexes), (int index) => {
                System.Nullable<bool> result = EvaluateCondition(filterDefinition, ArrayExtensions.Get(dataSlices._itemsDataSource._items, index));
                if (result != null)
                {
                    return result.Value;
                }
                return true;
            });

            // The new slice shares the original items source and holds only the surviving indexes.
            return new DataSlice(dataSlices._itemsDataSource, indexes);
        }

        #region Methods
        private Boolean? EvaluateCondition(IOperatorCondition condition, object item)
        {
            if ((condition is IConditionGroup))
            {
                var expressions = condition as IConditionGroup;
                if (expressions._conditions.Count == 0)
                {
                    return null;
                }
                // A group is evaluated only when its operator matches the looked-up resource
                // string or is "Or"; any other operator yields null.
                if (expressions._operator != ResourceStrings.LookupString("", 57745))
                {
                    if (condition._operator != "Or")
                    {
                        return null;
                    }
                }
                // Sub-conditions that return null are skipped and the last non-null result wins.
                // Or over [null, false, true] stops at true, And over [true, false, true] stops at
                // false, and a group whose results are all null gives null.
                Boolean? result = null;
                foreach (var subExpression in expressions._conditions)
                {
                    var or = EvaluateCondition(subExpression, item);
                    if (or != null)
                    {
                        result = or;
                        if (expressions._operator == "Or")
                        {
                            if (or == false)
                            {
                                continue;
                            }
                            else
                            {
                                break;// we got true, no need to continue OR op.
                            }
                        }
                        else // and
                        {
                            if (or == false)
                            {
                                break;// we got false, no need to continue AND op.
                            }
                            // otherwise continue.
                        }
                    }
                }

                return result;
            }
            else if ((condition is ICondition))
            {
                return EvaluateExpression(condition as ICondition, item);
            }
            else
            {
                return null;
            }
        }

        private Boolean? EvaluateExpression(ICondition condition, object item)
        {
            var dataField = condition._dataField._name;
            // If no filter function is found for the operator, or the function rejects the filter
            // value, the result is null, which leaves the item in when it reaches _filter.
            IValueFilter filterFunction = FilterFunctions._getDefaultFilterFunctions()._getFilterFunction(condition._operator);
            if (filterFunction != null)
            {
                ChartValue itemValue = DataValueAccessor._dataValue(item, dataField);
                ChartValue filterValue = condition._value;
                if (filterFunction.isValidateValue(filterValue))
                {
                    return filterFunction.filter(itemValue, filterValue, condition._config);
                }
            }

            return null;
        }
        #endregion
    }
}
