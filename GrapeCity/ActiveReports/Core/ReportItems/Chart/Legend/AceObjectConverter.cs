/*
 * Turns a JSON object into a SortOption. It creates an empty SortOption2 that carries the config's
 * strict mode, then lets JsonHelper.ApplyOptions copy the element's members onto it. Any
 * non-object element yields null rather than a reported error, and the schema is a reference
 * schema named by a resource lookup.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AceObjectConverter : JsonConverterBase<SortOption>
    {    
        public AceObjectConverter (bool isOption) : base(isOption)
        {
        }
        
        public override SortOption _fromJson (JsonElement element, IJsonConversionConfig options)
        {
            if (JsonElementReader.IsObject(element))
            {
                var value = new SortOption2(default(JsonElement?), options._strictMode);
                JsonHelper.ApplyOptions(value, new JsonElement?(element), options);
                return value;
            }
            return null;
        }

        protected override JsonSchemaDescription BuildSchemaDescription()
        {
            return new ReferenceSchema(ResourceStrings.LookupString("", 60776));
        }
    }
}
