/*
 * Entry point that turns an optional aggregate request on a data slice into a chart value,
 * forwarding the work to AggregateCalculator with AggregateEvaluator as the evaluator.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class AggregateDispatcher : IFieldAggregator
  {
    public static readonly IFieldAggregator _defaultAggregate = new AggregateDispatcher();

    public ChartValue _aggregate(IDataSlice dataSlice, IDataField dataField, Aggregate? aggregate, int? index = null)
    {
        // When no aggregate is requested, null is returned and the calculator is never consulted.
        if (!aggregate.HasValue)
          return (ChartValue) null;
        return AggregateCalculator._defaultAggregate._aggregate(AggregateEvaluator._defaultAggregator, dataSlice as DataSlice, dataField, aggregate.Value, index);
    }
  }
}
