/*
 * Computes one aggregate value for a chart legend field over a group's items, optionally limited
 * to the first N items. The items come from the data slice holder, the field is wrapped in a
 * FieldValueResolver, and the supplied IAggregator2 does the calculation. A numeric Min or Max
 * over a date field is turned back into a ScriptDate.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.DataVisualization.Options;
    using System.Collections.Generic;

    /// @internal
    ///
    internal class AggregateCalculator
    {
        #region Constants

        /// <summary>
        /// Shared instance; the class holds no state, so one instance can serve every caller.
        /// </summary>
        public static readonly AggregateCalculator _defaultAggregate = new AggregateCalculator();

        #endregion Constants

        #region Methods

        public ChartValue _aggregate(IAggregator2 aggregateFunctions, IItemsDataSourceHolder dataSlices, IDataField aggregateField, Aggregate method, int? maxItemCount = null)
        {
            if (aggregateField == null)
            {
                return null;
            }

            List<object> items = dataSlices != null ? dataSlices._getItems() : new List<object>();
            // maxItemCount trims the list only when it does not exceed the item count: with 10
            // items, 3 keeps the first 3, while 12 keeps all 10.
            if (maxItemCount != null)
            {
                if (maxItemCount <= items.Count)
                {
                    items = ArrayExtensions.slice(items, 0, maxItemCount.Value);
                }
            }

            FieldValueResolver field = new FieldValueResolver(DataFieldHelper._getDataField(aggregateField));
            ChartValue result = aggregateFunctions._aggregate(method, items, field);

            if ((method == Aggregate.Min || method == Aggregate.Max) && aggregateField is IDateDataField)
            {
                if (result != null)
                {
                    if (NumberUtil.TypeOf(result) == ResourceStrings.LookupString("", 62910))
                    {
                        if (!NumberUtil.isNaN(result))
                        {
                            return new ScriptDate((double)result, null);
                        }
                    }
                }
            }

            return result;
        }

        #endregion Methods
    }
}
