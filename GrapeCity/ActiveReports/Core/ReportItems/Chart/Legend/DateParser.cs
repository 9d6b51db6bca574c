/*
 * Parses a date string against a pattern by delegating to ValueFormatter._parseDate.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DateParser : IDateParser
    {
        public ScriptDate parse(string value, string pattern)
        {
            return ValueFormatter._parseDate(value, pattern);
        }
    }
}
