/*
 * Converts a JSON string into the integer value of a configured enum type. Checking whether a
 * value can be converted is delegated to ValidateEnumValue. Conversion accepts only strings that
 * EnumHelper maps to a value, and the schema lists the enum's string names as the allowed values.
 */
using System;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class EnumConverter2 : AllowedValuesConverter<int>
    {
        private System.Type enumType;
        /// <summary>
        /// A null value is passed to the AllowedValuesConverter base, together with an error code
        /// read from EmbeddedArrays.
        /// </summary>
        public EnumConverter2(bool required, System.Type enumType) : base(required, null, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(16))
        {
            this.enumType = enumType;
        }
        public override bool _canConvert(System.Text.Json.JsonElement objData, IJsonConversionConfig serializer)
        {
            return ValidateEnumValue(enumType, objData, serializer);
        }
        public override int _fromJson(System.Text.Json.JsonElement objData, IJsonConversionConfig serializer)
        {
            // Non-string input and strings that EnumHelper cannot map both reach the same
            // ChartException2, which includes the element in its arguments.
            if (JsonElementReader.IsString(objData)) {
                int? result = EnumHelper._toEnumValueOrNull(objData, enumType);
                if (result.HasValue)
                {
                    return result.Value;
                }
            }
            throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), new object[] { objData });
        }
        protected override IStringEnumSchema CreateSchemaDescription()
        {
            return new StringEnumSchema(EnumHelper._getEnumStringValues(enumType));
        }
    }
}
