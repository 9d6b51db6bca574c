/*
 * Parses a date string with the default parser when no custom formats are given. Otherwise it
 * tries each usable custom format in order through the injected IDateParser and returns the first
 * valid result, or null if none works.
 */
using System;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class FallbackDateParser : IDateStringParser
    {
        private readonly List<string> customFormats;
        private readonly IDateParser dateParser;
        public FallbackDateParser(List<string> customFormats, IDateParser dateParser)
        {
            this.customFormats = customFormats;
            this.dateParser = dateParser;
        }
        public ScriptDate _parseDate(string value)
        {
            if (customFormats == null)
            {
                var _res1 = HashHelper._parseDate(value);
                if (_res1 != null)
                {
                    return new ScriptDate(_res1, (TimeZoneInfo)null);
                }
            }
            else
            {
                // Formats are tried in list order, and a parse that yields null or a NaN date
                // moves on to the next format. A non-null format list never falls back to the
                // default parser.
                foreach (var fmt in ArrayExtensions.filter<string>(customFormats, new Func<string, bool>(format => format != null ? StringUtil.Trim(format).Length > EmbeddedArrays.GetInt(0) : EmbeddedArrays.GetInt(0) != 0)))
                {
                    if (fmt != null)
                    {
                        var _res2 = dateParser.parse(value, fmt);
                        if (_res2 != null)
                        {
                            if (!NumberUtil.isNaN(_res2.valueOf()))
                            {
                                return _res2;
                            }
                        }
                    }
                }
            }
            return null;
        }
    }
}
