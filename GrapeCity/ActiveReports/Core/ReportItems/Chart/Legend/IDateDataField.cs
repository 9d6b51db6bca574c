/*
 * Data field that also supplies an IDateStringParser.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IDateDataField : IDataField, IEqualityChecker<IDataField>
    {
        IDateStringParser _dateParser();
    }
}
