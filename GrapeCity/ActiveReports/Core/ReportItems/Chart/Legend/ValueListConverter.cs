/*
 * Converts a JSON array of mixed primitives into a list of ChartValue. It keeps the inherited
 * _canConvert, unlike the other collection converters here. Its _fromJson walks the array in order
 * and handles each element as null, boolean, number, string or unknown kind, using the same order
 * and ValueConverter2.FromObject calls as PrimitiveConverter.CreatePrimitiveValue. BuildJsonSchema
 * allows null, number, boolean and string items.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using System.Text.Json;

    internal class ValueListConverter : CollectionConverterBase<System.Collections.Generic.List<ChartValue>>
    {
        public ValueListConverter(bool flag)
        : base(flag)
        {
        }

        public override System.Collections.Generic.List<ChartValue> _fromJson(JsonElement element, IJsonConversionConfig config)
        {
            System.Collections.Generic.List<ChartValue> values = new System.Collections.Generic.List<ChartValue>();
            using (System.Collections.Generic.List<System.Text.Json.JsonElement>.Enumerator items = JsonElementReader.GetArray(element).GetEnumerator())
            {
                while (items.MoveNext())
                {
                    JsonElement item = items.Current;
                    // The checks are exclusive and ordered, so a boolean is never read as a
                    // number. An element that matches none of the five checks adds nothing, so the
                    // result can be shorter than the input and later values shift to lower
                    // indexes.
                    if (JsonElementReader.IsNullElement(new System.Nullable<JsonElement>(item)))
                    {
                        ArrayExtensions.Append<ChartValue>(values, null);
                    }
                    else if (JsonElementReader.IsBoolean(item))
                    {
                        ArrayExtensions.Append<ChartValue>(values, new ChartValue[] { ValueConverter2.FromObject((object)JsonElementReader.GetBoolean(item)) });
                    }
                    else if (JsonElementReader.IsNumber(item))
                    {
                        ArrayExtensions.Append<ChartValue>(values, new ChartValue[] { ValueConverter2.FromObject((object)JsonElementReader.GetNumber(item)) });
                    }
                    else if (JsonElementReader.IsString(item))
                    {
                        ArrayExtensions.Append<ChartValue>(values, new ChartValue[] { ValueConverter2.FromObject(JsonElementReader.GetStringValue(item)) });
                    }
                    else if (JsonElementReader.IsUnknownKind(item))
                    {
                        // For elements of unknown kind, ReadNull supplies the value that is
                        // wrapped.
                        ArrayExtensions.Append<ChartValue>(values, new ChartValue[] { ValueConverter2.FromObject(JsonElementReader.ReadNull(item)) });
                    }
                }
            }

            return values;
        }

        protected override IArraySchema BuildJsonSchema()
        {
            System.Collections.Generic.List<JsonSchemaDescription> schemas = new System.Collections.Generic.List<JsonSchemaDescription>();
            ArrayExtensions.Append<JsonSchemaDescription>(schemas, new JsonSchemaDescription[] { NullSchema._jsonSchemaNullDescription });
            ArrayExtensions.Append<JsonSchemaDescription>(schemas, new JsonSchemaDescription[] { new NumberSchema(default(System.Nullable<double>), default(System.Nullable<double>), false, false) });
            ArrayExtensions.Append<JsonSchemaDescription>(schemas, new JsonSchemaDescription[] { BooleanSchema._jsonSchemaBooleanDescription });
            ArrayExtensions.Append<JsonSchemaDescription>(schemas, new JsonSchemaDescription[] { new StringSchema(null) });
            return new ArraySchema(schemas, default(System.Nullable<double>), default(System.Nullable<double>));
        }
    }
}
