/*
 * Reads a JSON string as a list of strings. With a separator, the string is split on it, and each
 * piece is trimmed of whitespace and then normalized through PathTemplates. Without a separator,
 * the whole string becomes a single entry.
 */
using System.Collections.Generic;
using System.Linq;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class StringListConverter2 : PatternConverter<System.Collections.Generic.List<string>>
    {
        private readonly string separator;
        public StringListConverter2(bool required, string separator = null) : base(required, null, false)
        {
            this.separator = separator;
        }
        public override List<string> _fromJson(System.Text.Json.JsonElement objData, IJsonConversionConfig serializer)
        {
            string data = JsonElementReader.GetStringValue(objData);
            // The separator is null by default, and this null check alone decides whether the
            // string is split.
            if (separator!=null) {
                var results = new List<string>();
                foreach (var item in PathTemplates._split(data, separator))
                {
                    // Trimming happens before normalizing, so whitespace around a separator does
                    // not reach PathTemplates._normalize.
                    ArrayExtensions.Append(results, new[] { PathTemplates._normalize(PathTemplates.TrimWhitespace(item)) });
                }
                return results;
            }
            return new List<string> { data };
        }
    }
}
