/*
 * Converts a data value, or a stringifiable value info, into text using a format type, a format
 * string and a value formatter.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IValueConverter
    {
        string _convertDataValue(ChartValue dataValue, string formatType, string format, IValueFormatter formatting);
        string _convertValueInfo(IStringifiable valueInfo, string formatType, string format, IValueFormatter formatting);
    }

}
