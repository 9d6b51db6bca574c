/*
 * Evaluates one aggregate kind over a list of items. Two kinds get early results when their inputs
 * are all null or all NaN. Every other case goes to the function registered in
 * DefaultAggregateFunctions.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class AggregateEvaluator : IAggregator2
  {
    public static readonly AggregateEvaluator _defaultAggregator = new AggregateEvaluator();

    public ChartValue _aggregate(Aggregate aggregate, System.Collections.Generic.List<object> items, IValueAccessor<ChartValue> accessor = null)
    {
        // Only the kind equal to GetInt(1) can return null for an all-null list. For the
        // GetInt(14) kind, allNull starts false, so the first loop can never cause a return.
        bool nullsYieldNull = (int) aggregate == EmbeddedArrays.GetInt(1);
        if (nullsYieldNull || (int) aggregate == EmbeddedArrays.GetInt(14))
        {
          bool allNull = nullsYieldNull;
          foreach (object item in items)
          {
            if (accessor == null ? item != null : accessor._getValue(item) != (ChartValue) null)
            {
              allNull = false;
              break;
            }
          }
          if (allNull)
            return (ChartValue) null;
          // An item counts as NaN only if it is a non-null number (or, with an accessor, a
          // non-null marker-type value) that is NaN. Any other item, null included, ends the scan,
          // so an empty list also counts as all NaN.
          bool allNaN = true;
          foreach (object item in items)
          {
            if (accessor == null)
            {
              if (item != null && HashHelper._anyObjectIsNumber(item) && NumberUtil.isNaN(item))
                continue;
            }
            else
            {
              ChartValue value = accessor._getValue(item);
              if (value != (ChartValue) null && ValueConverter2.IsMarkerType(value) && NumberUtil.isNaN(ValueConverter2.ToNumber(value)))
                continue;
            }
            allNaN = false;
            break;
          }
          if (allNaN)
            return (ChartValue) EmbeddedArrays.GetDouble(2);
        }
        IAggregator aggregateFunction = DefaultAggregateFunctions._getDefaultAggregateFunctions()._getAggregateFunction(aggregate);
        if (aggregateFunction != null)
          return aggregateFunction._aggregate(items, accessor);
        // Reached only when no function is registered for the kind; the kind is passed as the
        // error argument.
        throw new ChartErrorException((ErrorCode) EmbeddedArrays.GetInt(24), new object[1] { aggregate });
    }
  }
}
