/*
 * Tree node of data source slices keyed by a ChartValue, carrying named values, its data slice and
 * field definitions; it has the same two members as IDataSliceLookup without extending it.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IDataSourceSlices : ITreeNode<IDataSourceSlices>, IKeyed<ChartValue>
    {
        BucketDictionary<string, ChartValue> ValuesByName { get; }
        IDataSlice _dataSlices { get; }
        List<IDataFieldDefinition> definitions { get; }
    }
}
