/*
 * Data field with a name and a data source name that reports its DataType and can be compared with
 * other fields.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IDataField : IEqualityChecker<IDataField>
    {
        string _name { get; }
        string _dataSource { get; }

        DataType _type();

    }
}
