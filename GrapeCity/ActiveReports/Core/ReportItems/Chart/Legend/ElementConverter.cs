/*
 * Converts a JSON object into an IChartOption by creating the instance registered under a
 * configured type name. Anything that is not a JSON object is rejected with a ChartException2 that
 * carries the offending element. The schema description is a reference to that same type name.
 */
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ElementConverter : JsonConverterBase<IChartOption>
    {
        private readonly string typeName;
        private readonly bool emptyAsNull;
        public ElementConverter(bool required, string typeName, bool emptyAsNull = false) : base(required)
        {
            this.typeName = typeName;
            this.emptyAsNull = emptyAsNull;
        }
        public override IChartOption _fromJson(System.Text.Json.JsonElement objData, IJsonConversionConfig serializer)
        {
            if (JsonElementReader.IsObject(objData)) {
                if (emptyAsNull) {
                    if (JsonElementReader.HasProperties(objData)) {
                        return null;
                    }
                }
                // JsonHelper.CreateNamedInstance receives the type name together with the raw
                // element and the conversion config, and builds the concrete option from them.
                return JsonHelper.CreateNamedInstance<IChartOption>(typeName, objData, serializer);
            }
            else {
                throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), new object[] { objData });
            }

        }
        /// <summary>
        /// The schema refers to the type by name instead of inlining its properties, which keeps it
        /// consistent with the instance that _fromJson creates.
        /// </summary>
        protected override JsonSchemaDescription BuildSchemaDescription()
        {
            return new ReferenceSchema(typeName);
        }
    }
}
