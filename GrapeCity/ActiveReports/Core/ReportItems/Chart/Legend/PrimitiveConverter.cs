/*
 * Base for converters whose JSON input is a single primitive value. _canConvert accepts null,
 * number, string, boolean and any element that JsonElementReader.IsUnknownKind reports. Deriving
 * classes can use the protected CreatePrimitiveValue to turn such an element into a ChartValue
 * through ValueConverter2.FromObject. _getJsonSchemaDescription describes the same set as an anyOf
 * of null, number, boolean and string schemas.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using System.Text.Json;

    internal abstract class PrimitiveConverter<T0> : JsonConverterBase2<T0>,
                                                     ISchemaDescribable
    {
        public PrimitiveConverter(bool flag)
        : base(flag)
        {
        }

        public override bool _canConvert(JsonElement element, IJsonConversionConfig config)
        {
            if (JsonElementReader.IsNullElement(new System.Nullable<JsonElement>(element))
                || JsonElementReader.IsNumber(element)
                || JsonElementReader.IsString(element)
                || JsonElementReader.IsBoolean(element))
            {
                return true;
            }

            return JsonElementReader.IsUnknownKind(element);
        }

        /// <summary>
        /// Checks run in the order null, boolean, number, string, unknown kind. A JSON null returns
        /// null rather than a wrapped value, and so does an element that matches none of the
        /// checks, so a caller cannot tell the two cases apart from the result.
        /// </summary>
        protected ChartValue CreatePrimitiveValue(JsonElement element, IJsonConversionConfig config)
        {
            if (JsonElementReader.IsNullElement(new System.Nullable<JsonElement>(element)))
            {
                return null;
            }

            if (JsonElementReader.IsBoolean(element))
            {
                return ValueConverter2.FromObject((object)JsonElementReader.GetBoolean(element));
            }

            if (JsonElementReader.IsNumber(element))
            {
                return ValueConverter2.FromObject((object)JsonElementReader.GetNumber(element));
            }

            if (JsonElementReader.IsString(element))
            {
                return ValueConverter2.FromObject(JsonElementReader.GetStringValue(element));
            }

            if (JsonElementReader.IsUnknownKind(element))
            {
                // For an element of unknown kind, the value passed on is whatever ReadNull returns
                // for it.
                return ValueConverter2.FromObject(JsonElementReader.ReadNull(element));
            }

            return null;
        }

        public JsonSchemaDescription _getJsonSchemaDescription()
        {
            System.Collections.Generic.List<JsonSchemaDescription> schemas = new System.Collections.Generic.List<JsonSchemaDescription>();
            ArrayExtensions.Append<JsonSchemaDescription>(schemas, new JsonSchemaDescription[] { NullSchema._jsonSchemaNullDescription });
            // The number schema sets no bounds, so any JSON number fits.
            ArrayExtensions.Append<JsonSchemaDescription>(schemas, new JsonSchemaDescription[] { new NumberSchema(default(System.Nullable<double>), default(System.Nullable<double>), false, false) });
            ArrayExtensions.Append<JsonSchemaDescription>(schemas, new JsonSchemaDescription[] { BooleanSchema._jsonSchemaBooleanDescription });
            ArrayExtensions.Append<JsonSchemaDescription>(schemas, new JsonSchemaDescription[] { new StringSchema(null) });
            return new AnyOfSchema(schemas);
        }
    }
}
