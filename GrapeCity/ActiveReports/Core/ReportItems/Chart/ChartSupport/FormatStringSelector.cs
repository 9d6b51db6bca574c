/*
 * Picks a default format string for a chart value: "0.##" for numbers, including strings that
 * parse as numbers, and "g" for anything else.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal static class FormatStringSelector
    {
        private const string DefaultNumericFormat = "0.##";

        internal static string GetDefaultFormat(object value)
        {
            var isNumerical = value is int || value is double || value is float || value is decimal;
            // A string such as "42.5" therefore counts as numeric, while "abc" gets "g".
            if (!isNumerical && value is string stringValue)
                isNumerical |= int.TryParse(stringValue, out _) || double.TryParse(stringValue, out _) || decimal.TryParse(stringValue, out _);
            if (isNumerical)
                return DefaultNumericFormat;
            return "g";
        }
    }
}
