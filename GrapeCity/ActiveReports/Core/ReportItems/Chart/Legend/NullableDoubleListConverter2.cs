/*
 * Reads one JSON number and wraps it in a one-element list of nullable doubles. The read is done
 * by JsonElementReader.GetNumber, so the list entry always holds a number and never null.
 */
using System.Collections.Generic;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class NullableDoubleListConverter2 : ConverterBase<System.Collections.Generic.List<double?>>
    {
        public NullableDoubleListConverter2(bool required) : base(required)
        {
        }
        public override System.Collections.Generic.List<double?> _fromJson(System.Text.Json.JsonElement objData, IJsonConversionConfig serializer)
        {
            double number = JsonElementReader.GetNumber(objData);
            return new List<double?>
            {
                number
            };
        }
    }
}
