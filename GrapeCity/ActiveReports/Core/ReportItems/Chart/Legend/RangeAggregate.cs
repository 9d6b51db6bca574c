/*
 * Computes the spread of the values as the max aggregate minus the min aggregate, through a lazily
 * created shared instance.
 */
using System.Runtime.CompilerServices;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class RangeAggregate : IAggregator
  {
    private static IAggregator instance;

    /// <summary>
    /// Synchronized runs the null check and the creation under one lock, so concurrent callers get
    /// the same instance.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)]
    public static IAggregator _getDefaultAggregate()
    {
        if (RangeAggregate.instance == null)
            RangeAggregate.instance = new RangeAggregate();
        return RangeAggregate.instance;
    }

    public ChartValue _aggregate(System.Collections.Generic.List<object> items, IValueAccessor<ChartValue> accessor)
    {
        ChartValue max = MinMaxAggregate._getMaxAggregate()._aggregate(items, accessor);
        ChartValue min = MinMaxAggregate._getMinAggregate()._aggregate(items, accessor);
        // If either extreme equals the empty-string ChartValue, or both have the looked-up type
        // name, a fixed looked-up double is returned instead of a difference.
        if (max == (ChartValue) "" || min == (ChartValue) "" || (NumberUtil.TypeOf(max) == ResourceStrings.LookupString("", 59784) && NumberUtil.TypeOf(min) == ResourceStrings.LookupString("", 59784)))
          return (ChartValue) EmbeddedArrays.GetDouble(2);
        // A null extreme is replaced by a looked-up default; e.g. max 9 and min 2 give 7.
        return (ChartValue) (((double) (max == (ChartValue) null ? EmbeddedArrays.GetDouble(0) : (double) max) - (double) (min == (ChartValue) null ? EmbeddedArrays.GetDouble(0) : (double) min)));
    }
  }
}
