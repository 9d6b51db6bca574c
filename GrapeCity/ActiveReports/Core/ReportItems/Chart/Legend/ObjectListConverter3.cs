/*
 * Reads a JSON array into a list of IGradientRange items, each one a ColorRangeEnd filled from one
 * array element. _canConvert hands the whole decision to the inherited oml method. BuildJsonSchema
 * describes the input as an array whose items refer to a named schema looked up from resources.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using System.Text.Json;

    internal class ObjectListConverter3 : CollectionConverterBase<System.Collections.Generic.List<IGradientRange>>
    {
        public ObjectListConverter3(bool flag)
        : base(flag)
        {
        }

        public override bool _canConvert(JsonElement element, IJsonConversionConfig config)
        {
            return this.oml(element, config);
        }

        public override System.Collections.Generic.List<IGradientRange> _fromJson(JsonElement element, IJsonConversionConfig config)
        {
            // range is reassigned on every pass, so each list entry is a separate ColorRangeEnd.
            IGradientRange range = default(IGradientRange);
            System.Collections.Generic.List<IGradientRange> ranges = new System.Collections.Generic.List<IGradientRange>();
            using (System.Collections.Generic.List<System.Text.Json.JsonElement>.Enumerator items = JsonElementReader.GetArray(element).GetEnumerator())
            {
                while (items.MoveNext())
                {
                    JsonElement item = items.Current;
                    // Reading stops at the first element that is null, is not an object, or for
                    // which HasProperties is true. Elements after it are never read, so the list
                    // holds only the elements that came before it.
                    if (JsonElementReader.IsNullElement(new System.Nullable<JsonElement>(item)))
                    {
                        break;
                    }

                    if (!JsonElementReader.IsObject(item))
                    {
                        break;
                    }

                    if (JsonElementReader.HasProperties(item))
                    {
                        break;
                    }

                    System.Nullable<JsonElement> json = default(System.Nullable<JsonElement>);
                    // Each range starts empty with the caller's strict mode. ApplyOptions then
                    // writes the element onto it using the full conversion config.
                    range = new ColorRangeEnd(json, config._strictMode);
                    JsonHelper.ApplyOptions<IGradientRange>(range, new System.Nullable<JsonElement>(item), config);
                    ArrayExtensions.Append<IGradientRange>(ranges, new IGradientRange[] { range });
                }
            }

            return ranges;
        }

        protected override IArraySchema BuildJsonSchema()
        {
            System.Collections.Generic.List<JsonSchemaDescription> schemas = new System.Collections.Generic.List<JsonSchemaDescription>();
            ArrayExtensions.Append<JsonSchemaDescription>(schemas, new JsonSchemaDescription[] { new ReferenceSchema(ResourceStrings.LookupString("", 61245)) });
            return new ArraySchema(schemas, default(System.Nullable<double>), default(System.Nullable<double>));
        }
    }
}
