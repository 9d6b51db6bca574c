/*
 * Computes the standard deviation as the square root of the VarianceAggregate2 result, through a
 * lazily created shared instance.
 */
using System.Runtime.CompilerServices;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class StandardDeviationAggregate2 : IAggregator
  {
    private static IAggregator instance;

    [System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)]
    public static IAggregator _getDefaultAggregate()
    {
        if (StandardDeviationAggregate2.instance == null)
            StandardDeviationAggregate2.instance = new StandardDeviationAggregate2();
        return StandardDeviationAggregate2.instance;
    }

    public ChartValue _aggregate(System.Collections.Generic.List<object> items, IValueAccessor<ChartValue> accessor)
    {
        // The variance is cast to double before MathHelper.sqrt, so the small-count rule of
        // VarianceAggregate2 carries through; e.g. a variance of 4 yields 2.
        double variance = (double) VarianceAggregate2._getDefaultAggregate()._aggregate(items, accessor);
        return (ChartValue) MathHelper.sqrt(new double?(variance));
    }
  }
}
