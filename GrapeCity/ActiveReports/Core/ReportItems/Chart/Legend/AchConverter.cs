/*
 * Validates JSON objects and converts them into StyleOption values backed by
 * StrictCloneableOption, filled through JsonHelper.ApplyOptions under the config's strict mode.
 * _canConvert and _fromJson split on the same object test, but handle a non-object differently.
 * _canConvert reports it through ReportConversionError and returns a flag, while _fromJson throws
 * ChartException2. Running _canConvert first therefore turns a bad element into a reported error
 * rather than an exception.
 */
using System.Text.Json;

using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AchConverter : JsonConverterBase<StyleOption>
    {    
        public AchConverter (bool isOption) : base(isOption)
        {
        }

        public override bool _canConvert (JsonElement element, IJsonConversionConfig options)
        {
            if (JsonElementReader.IsObject(element))
            {
                return EmbeddedArrays.GetInt(1) != 0;
            }
            // Reports the offending element itself with a table-derived error code, then returns
            // the flag from a different table entry than the object branch.
            ReportConversionError((object)element, options, (ErrorCode)EmbeddedArrays.GetInt(26));
            return EmbeddedArrays.GetInt(0) != 0;
        }

        public override StyleOption _fromJson (JsonElement element, IJsonConversionConfig options)
        {
            if (JsonElementReader.IsObject(element))
            {
                var value = new StrictCloneableOption(default(JsonElement?), options._strictMode);
                JsonHelper.ApplyOptions(value, new JsonElement?(element), options);
                return value;
            }
            int errorCode = EmbeddedArrays.GetInt(24);
            // The exception's argument array is sized and indexed from table entries and carries
            // the offending element.
            object[] errorArgs = new object[EmbeddedArrays.GetInt(1)];
            errorArgs[EmbeddedArrays.GetInt(0)] = element;
            throw new ChartException2((ErrorCode)errorCode, errorArgs);
        }

        protected override JsonSchemaDescription BuildSchemaDescription()
        {
            return new ReferenceSchema(ResourceStrings.LookupString("", 61284));
        }
    }
}
