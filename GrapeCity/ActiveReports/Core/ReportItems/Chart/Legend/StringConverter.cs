/*
 * Reads a JSON element as a string through JsonElementReader, leaving pattern handling to
 * PatternConverter with the pattern and option given at construction.
 */
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class StringConverter : PatternConverter<string>
    {
        public StringConverter(bool required, string pattern = null, bool patternOption = false) : base(required, pattern, patternOption)
        {
        }
        public override string _fromJson(System.Text.Json.JsonElement objData, IJsonConversionConfig serializer)
        {
            return JsonElementReader.GetStringValue(objData);
        }
    }
}
