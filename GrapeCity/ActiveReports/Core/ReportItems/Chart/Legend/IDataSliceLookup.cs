/*
 * Gives named data slice values alongside the underlying data slice.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IDataSliceLookup
    {
        BucketDictionary<string, ChartValue> ValuesByName { get; }
        IDataSlice _dataSlices { get; }
    }
}
