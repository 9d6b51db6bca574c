/*
 * Turns a chart value into text for the string filters, lowercasing it only when a config is given
 * and its _ignoreCase is true.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Utility class of filter functions
    /// </summary>
    internal class ValueStringConverter
    {
        public static string _toString(ChartValue value, IConditionConfig config)
        {
            string result = ValueConverter2.ToString2(value);
            if (config != null)
            {
                if (config._ignoreCase == true)
                {
                    return StringUtil.toLowerCase(result);
                }
            }

            return result;
        }
    }
}
