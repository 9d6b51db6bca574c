/*
 * Picks a display format for a value: "0.##" when it is numeric or numeric text, otherwise the
 * general "g" format.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class NumericFormatHelper
    {
        internal static string GetNumericFormat(object value)
        {
            // Only these four boxed types count, so a long or short value is not a string and ends
            // with "g".
            var isValueNumber = value is int || value is double || value is float || value is decimal;
            if (!isValueNumber)
            {
                var valueStr = value as string;
                // Text counts as numeric when any of the three parses succeeds, for example "42";
                // the parses use the current culture.
                if (valueStr != null)
                    isValueNumber |= (int.TryParse(valueStr, out int _) || double.TryParse(valueStr, out double _) || decimal.TryParse(valueStr, out decimal _));
            }
            if (isValueNumber)
            {
                return DefaultNumericFormat;
            }
            return "g";
        }
        /// <summary>
        /// "0.##" shows up to two decimals with no trailing zeros: 3.14159 becomes "3.14" and 2.0
        /// becomes "2".
        /// </summary>
        const string DefaultNumericFormat = "0.##";
    }
}
