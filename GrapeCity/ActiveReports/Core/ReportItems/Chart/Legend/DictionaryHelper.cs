/*
 * Provides an extension that adds a key to a string-keyed object dictionary only when the key is
 * non-null and not yet present, so the first value added for a key is kept.
 */
using GrapeCity.ActiveReports.PageReportModel;
using _Cs = System.Collections.Generic.Dictionary<string, object>;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class DictionaryHelper
    {
        public static void TryAdd(this _Cs c, string s, object o)
        {
            if (s != null && c.ContainsKey(s) == false)
                c.Add(s, o);
        }
    }
}
