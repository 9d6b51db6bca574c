/*
 * Sums item values with AggregateReducer, through a lazily created shared instance.
 */
using System.Runtime.CompilerServices;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class SumAggregate : IAggregator
  {
    private static IAggregator instance;

    [System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)]
    public static IAggregator _getDefaultAggregate()
    {
        if (SumAggregate.instance == null)
            SumAggregate.instance = new SumAggregate();
        return SumAggregate.instance;
    }

    public ChartValue _aggregate(System.Collections.Generic.List<object> items, IValueAccessor<ChartValue> accessor)
    {
        // The total starts from a looked-up seed. A value whose type name matches the looked-up
        // one and is not NaN is added. A special-type value that converts to true adds a looked-up
        // increment. Anything else leaves the total unchanged. E.g. 2, NaN and 3 add 5 to the
        // seed.
        return (ChartValue) AggregateReducer._reduce<double?>(items, accessor, new ValueSelector<double?>((total, value) =>
        {
          if (NumberUtil.TypeOf(value) == ResourceStrings.LookupString("", 59876) && !NumberUtil.isNaN((double) value))
            return new double?(total.Value + (double) value);
          if (ValueConverter2.IsSpecialType(value) && ValueConverter2.ToBool(value))
            return new double?(total.Value + EmbeddedArrays.GetDouble(1));
          return total;
        }), new double?(EmbeddedArrays.GetDouble(0)));
    }
  }
}
