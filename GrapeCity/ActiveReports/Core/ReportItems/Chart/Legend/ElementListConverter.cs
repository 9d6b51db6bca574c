/*
 * Reads a single JSON object as a one-element list of IChartOption, using the instance registered
 * under a configured type name. Two flags can replace that result with an empty list or with null,
 * depending on what JsonElementReader.HasProperties reports. Non-object input throws a
 * ChartException2 that carries the element.
 */
using System.Collections.Generic;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ElementListConverter : JsonConverterBase<System.Collections.Generic.List<IChartOption>>
    {
        private readonly string typeName;
        private readonly bool emptyAsList;
        private readonly bool emptyAsNull;
        public ElementListConverter(bool required, string typeName, bool emptyAsNull = false, bool emptyAsList = false) : base(required)
        {
            this.typeName = typeName;
            this.emptyAsNull = emptyAsNull;
            this.emptyAsList = emptyAsList;
        }
        /// <summary>
        /// The emptyAsList test runs before the emptyAsNull test. When both flags are set and
        /// HasProperties is true, the empty list is returned and the null branch is never reached.
        /// </summary>
        public override System.Collections.Generic.List<IChartOption> _fromJson(System.Text.Json.JsonElement objData, IJsonConversionConfig serializer)
        {
            if (JsonElementReader.IsObject(objData)) {
                if (emptyAsList) {
                    if (JsonElementReader.HasProperties(objData))
                    {
                        return new List<IChartOption>();
                    }
                }
                if (emptyAsNull) {
                    if (JsonElementReader.HasProperties(objData)) {
                        return null;
                    }
                }
                // Only one JSON object is accepted here, so the result always holds exactly one
                // created option. Arrays and other value kinds fall into the error branch.
                var first = JsonHelper.CreateNamedInstance<IChartOption>(typeName, objData, serializer);
                return new List<IChartOption>
                {
                    first
                };
            }
            else {
                throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), new object[] { objData });
            }

        }
        /// <summary>
        /// The schema references the element type name, matching the type used to create the single
        /// list entry.
        /// </summary>
        protected override JsonSchemaDescription BuildSchemaDescription()
        {
            return new ReferenceSchema(typeName);
        }
    }
}
