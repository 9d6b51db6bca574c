/*
 * Scales the VarianceAggregate result by the count of numeric items, through a lazily created
 * shared instance.
 */
using System.Runtime.CompilerServices;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class VarianceAggregate2 : IAggregator
  {
    private static IAggregator instance;

    [System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)]
    public static IAggregator _getDefaultAggregate()
    {
        if (VarianceAggregate2.instance == null)
            VarianceAggregate2.instance = new VarianceAggregate2();
        return VarianceAggregate2.instance;
    }

    public ChartValue _aggregate(System.Collections.Generic.List<object> items, IValueAccessor<ChartValue> accessor)
    {
        double count = (double) NumericCountAggregate._getDefaultAggregate()._aggregate(items, accessor);
        // A count at or below a looked-up threshold returns a looked-up default instead of
        // dividing.
        if (count <= EmbeddedArrays.GetDouble(1))
            return (ChartValue) EmbeddedArrays.GetDouble(0);
        // Otherwise the base variance v is scaled by count / (count − c), where c is the same
        // threshold constant; e.g. a count of 5 gives v · 5 / (5 − c).
        return (ChartValue) ((double) VarianceAggregate._getDefaultAggregate()._aggregate(items, accessor) * count / (count - EmbeddedArrays.GetDouble(1)));
    }
  }
}
