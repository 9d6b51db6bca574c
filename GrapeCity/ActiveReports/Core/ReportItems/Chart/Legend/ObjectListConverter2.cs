/*
 * Wraps the incoming JSON element in a one-element list and lets JsonHelper.ToObjectList turn that
 * list into plain objects. The schema description is a RequiredSchema with an empty list of names.
 */
using System.Collections.Generic;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ObjectListConverter2 : JsonConverterBase<System.Collections.Generic.List<object>>
    {
        public ObjectListConverter2(bool required) : base(required)
        {
        }
        public override System.Collections.Generic.List<object> _fromJson(System.Text.Json.JsonElement objData, IJsonConversionConfig serializer)
        {
            return JsonHelper.ToObjectList(new List<System.Text.Json.JsonElement>() { objData });
        }
        protected override JsonSchemaDescription BuildSchemaDescription()
        {
            return new RequiredSchema(new List<string>());
        }
    }
}
