/*
 * Base for converters that read a value from a JSON string checked against a pattern, where an
 * empty string may stand for no value. _canConvert rejects non-strings, sends non-empty strings to
 * the PatternConverter check, and accepts an empty string unless allowEmpty is false and strict
 * mode is on. _fromJson maps an empty string to null and hands any other string to the subclass's
 * ParseValue.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using System.Text.Json;

    internal abstract class RequiredValueConverter : PatternConverter<ValueOption>
    {
        /// <summary>
        /// Set once in the constructor and true by default.
        /// </summary>
        private readonly bool allowEmpty;
        protected abstract ValueOption ParseValue(JsonElement element, IJsonConversionConfig config);
        public RequiredValueConverter(bool flag, string pattern, bool allowEmpty = true)
        : base(flag, pattern, true)
        {
            this.allowEmpty = allowEmpty;
        }

        public override bool _canConvert(JsonElement element, IJsonConversionConfig config)
        {
            if (!JsonElementReader.IsString(element))
            {
                return false;
            }

            if (JsonElementReader.GetStringValue(element).Length != 0)
            {
                return base._canConvert(element, config);
            }

            // Even with allowEmpty false, an empty string is accepted when strict mode is off or
            // unset. Only when strict mode is true is it reported and rejected.
            if (!this.allowEmpty)
            {
                System.Nullable<bool> strictMode = config._strictMode;
                if (strictMode.HasValue && strictMode.Value)
                {
                    this.ReportConversionError((object)element, config, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(16));
                    return false;
                }
            }

            return true;
        }

        public override ValueOption _fromJson(JsonElement element, IJsonConversionConfig config)
        {
            // This relies on _canConvert having already accepted the element as a string. An empty
            // string never reaches ParseValue.
            if (JsonElementReader.GetStringValue(element).Length == 0)
            {
                return null;
            }

            return this.ParseValue(element, config);
        }

        protected override JsonSchemaDescription CreateSchemaDescription()
        {
            // When empty strings are allowed, the schema is an anyOf of an enum holding only the
            // empty string and the base pattern schema. Otherwise it is just the base schema.
            if (this.allowEmpty)
            {
                System.Collections.Generic.List<JsonSchemaDescription> schemas = new System.Collections.Generic.List<JsonSchemaDescription>();
                ArrayExtensions.Append<JsonSchemaDescription>(schemas, new JsonSchemaDescription[] { new StringEnumSchema(new System.Collections.Generic.List<string> { "" }) });
                ArrayExtensions.Append<JsonSchemaDescription>(schemas, new JsonSchemaDescription[] { base.CreateSchemaDescription() });
                return new AnyOfSchema(schemas);
            }

            return base.CreateSchemaDescription();
        }
    }
}
