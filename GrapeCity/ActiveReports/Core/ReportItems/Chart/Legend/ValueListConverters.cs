/*
 * Turns System.Text.Json elements into chart legend option values: lists of nullable doubles,
 * doubles, objects, named options and strings, plus single booleans, integers, doubles, enum
 * values, a null-only object and a one-element integer list. Each converter pairs _canConvert,
 * which checks an element and may report an error code, with _fromJson, which builds the value.
 * The list converters also describe their items through BuildJsonSchema. Strictness comes from the
 * config's _strictMode when it is set, and otherwise from the flag passed to the constructor.
 * JsonConverterBase2 throws on a reported error only in strict mode, so the checks also return
 * false themselves. Several _fromJson methods accept items their checks would reject, either
 * replacing them with null or dropping them.
 */
#pragma warning disable
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Keeps one entry per array item, so positions line up with the source array, and uses null
    /// for anything that is not a usable number.
    /// </summary>
    internal class NullableDoubleListConverter : CollectionConverterBase<System.Collections.Generic.List<System.Nullable<double>>>
    {
        public NullableDoubleListConverter(bool regFeatureFlags) : base(regFeatureFlags) { }
        public override bool _canConvert(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            if (base._canConvert(json, converter) == false)
            {
                return false;
            }

            // Outside strict mode, any array the base check accepts passes, whatever its items
            // hold.
            if (this.IsStrictMode(converter) == false)
            {
                return true;
            }

            // In strict mode each item must be JSON null or a non-NaN number; the first item that
            // is neither is reported and rejects the whole array.
            foreach (var item in JsonElementReader.GetArray(json))
            {
                if (JsonElementReader.IsNullElement(item))
                {
                    continue;
                }

                if (JsonElementReader.IsNumber(item) && double.IsNaN(JsonElementReader.GetNumber(item)) == false)
                {
                    continue;
                }

                this.ReportConversionError(item, converter, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(17));
                return false;
            }

            return true;
        }
        /// <summary>
        /// Example: [1.5, "a", null] gives [1.5, null, null]. Each item appends exactly one value,
        /// so the list always has as many entries as the array.
        /// </summary>
        public override System.Collections.Generic.List<System.Nullable<double>> _fromJson(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            var result = new System.Collections.Generic.List<double?>();
            foreach (var item in JsonElementReader.GetArray(json))
            {
                if (JsonElementReader.IsNumber(item) == false)
                {
                    ArrayExtensions.Append<double?>(result, null);
                    continue;
                }

                var value = JsonElementReader.GetNumber(item);
                // A NaN from the reader is stored as null, the same as a non-number item.
                if (double.IsNaN(value))
                {
                    ArrayExtensions.Append<double?>(result, null);
                }
                else
                {
                    ArrayExtensions.Append(result, new double?[] { value });
                }
            }

            return result;
        }
        /// <summary>
        /// Items are described as either null or a number.
        /// </summary>
        protected override IArraySchema BuildJsonSchema()
        {
            var oneOfSchemas = new System.Collections.Generic.List<JsonSchemaDescription>();
            ArrayExtensions.Append(oneOfSchemas, new JsonSchemaDescription[] { new NullSchema() });
            ArrayExtensions.Append(oneOfSchemas, new JsonSchemaDescription[] { new NumberSchema(null, null, false, false) });
            return new ArraySchema(oneOfSchemas, null, null);
        }
    }

    /// <summary>
    /// Unlike NullableDoubleListConverter, this list holds no nulls: an invalid item either fails
    /// the whole list or is skipped, depending on skipInvalidItems.
    /// </summary>
    internal class DoubleListConverter : CollectionConverterBase<System.Collections.Generic.List<double>>
    {
        /// <summary>
        /// When false (the default), a single non-number item makes _fromJson return null for the
        /// whole list; when true, such items are dropped.
        /// </summary>
        private readonly bool skipInvalidItems;
        public DoubleListConverter(bool regFeatureFlags, bool skipInvalidItems = false) : base(regFeatureFlags)
        {
            this.skipInvalidItems = skipInvalidItems;
        }
        public override bool _canConvert(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            return this.omk(json, converter, null);
        }
        /// <summary>
        /// Example: [1, "x", 2] yields [1, 2] when skipping and null otherwise. An empty array
        /// yields an empty list either way.
        /// </summary>
        public override System.Collections.Generic.List<double> _fromJson(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            var result = new System.Collections.Generic.List<double>();
            foreach (var item in JsonElementReader.GetArray(json))
            {
                if (JsonElementReader.IsNumber(item))
                {
                    var value = JsonElementReader.GetNumber(item);
                    ArrayExtensions.Append(result, new[] { value });
                    continue;
                }

                if (this.skipInvalidItems == false)
                {
                    return null;
                }
            }

            return result;
        }
        protected override IArraySchema BuildJsonSchema()
        {
            var oneOfSchemas = new System.Collections.Generic.List<JsonSchemaDescription>();
            ArrayExtensions.Append(oneOfSchemas, new JsonSchemaDescription[] { new NumberSchema(null, null, false, false) });
            return new ArraySchema(oneOfSchemas, null, null);
        }
    }

    /// <summary>
    /// Adds no item checks of its own and leaves the element-to-object mapping to
    /// JsonHelper.ToObjectList; its schema lists no item types.
    /// </summary>
    internal class ObjectListConverter : CollectionConverterBase<System.Collections.Generic.List<System.Object>>
    {
        public ObjectListConverter(bool regFeatureFlags) : base(regFeatureFlags) { }
        public override System.Collections.Generic.List<System.Object> _fromJson(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            return JsonHelper.ToObjectList(JsonElementReader.GetArray(json));
        }
        protected override IArraySchema BuildJsonSchema()
        {
            return new ArraySchema(new System.Collections.Generic.List<JsonSchemaDescription>(), null, null);
        }
    }

    /// <summary>
    /// Builds chart options from an array of objects, creating each one through
    /// JsonHelper.CreateNamedInstance under the name given at construction.
    /// </summary>
    internal class NamedItemListConverter : CollectionConverterBase<System.Collections.Generic.List<IChartOption>>
    {
        /// <summary>
        /// Used both to create each item and as the reference name in the schema.
        /// </summary>
        private readonly string objectName;
        public NamedItemListConverter(bool regFeatureFlags, string objectName) : base(regFeatureFlags)
        {
            this.objectName = objectName;
        }
        public override bool _canConvert(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            return this.oml(json, converter);
        }
        public override System.Collections.Generic.List<IChartOption> _fromJson(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            var result = new System.Collections.Generic.List<IChartOption>();
            var objectName = this.objectName;
            foreach (var item in JsonElementReader.GetArray(json))
            {
                // Non-object items, including null, are dropped rather than kept as placeholders,
                // so the result can be shorter than the array even though the schema allows null
                // items.
                if (JsonElementReader.IsObject(item) == false)
                {
                    continue;
                }

                var value = JsonHelper.CreateNamedInstance<IChartOption>(objectName, item, converter);
                ArrayExtensions.Append(result, new[] { value });
            }

            return result;
        }
        protected override IArraySchema BuildJsonSchema()
        {
            var oneOfSchemas = new System.Collections.Generic.List<JsonSchemaDescription>();
            ArrayExtensions.Append(oneOfSchemas, new JsonSchemaDescription[] { new ReferenceSchema(objectName) });
            ArrayExtensions.Append(oneOfSchemas, new JsonSchemaDescription[] { NullSchema._jsonSchemaNullDescription });
            return new ArraySchema(oneOfSchemas, null, null);
        }
    }

    /// <summary>
    /// Keeps one entry per array item, with null for each item that is not a string.
    /// </summary>
    internal class StringListConverter : CollectionConverterBase<System.Collections.Generic.List<System.String>>
    {
        /// <summary>
        /// Decides whether the schema lists null and, when strictness is set explicitly on the
        /// config, whether a null item is reported. _fromJson keeps nulls either way.
        /// </summary>
        private readonly bool preserveNull;
        public StringListConverter(bool regFeatureFlags, bool preserveNull = true) : base(regFeatureFlags)
        {
            this.preserveNull = preserveNull;
        }
        public override bool _canConvert(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            if (base._canConvert(json, converter) == false)
            {
                return false;
            }

            if (this.IsStrictMode(converter) == false)
            {
                return true;
            }

            foreach (var item in JsonElementReader.GetArray(json))
            {
                if (JsonElementReader.IsNullElement(item))
                {
                    // A reported null does not reject the array here; the loop goes on to the next
                    // item.
                    if (this.preserveNull == false)
                    {
                        // This reads the config's own flag, not IsStrictMode, so the constructor
                        // default never triggers this report, and a null config skips it.
                        if (converter != null && converter._strictMode.HasValue && converter._strictMode.Value)
                        {
                            this.ReportConversionError(item, converter, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(21));
                        }
                    }

                    continue;
                }

                if (JsonElementReader.IsString(item))
                {
                    continue;
                }

                // Any item that is neither null nor a string is reported and rejects the array.
                this.ReportConversionError(item, converter, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(21));
                return false;
            }

            return true;
        }
        /// <summary>
        /// Example: ["a", 3, null] gives ["a", null, null], so numbers are not turned into text.
        /// </summary>
        public override System.Collections.Generic.List<System.String> _fromJson(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            var result = new System.Collections.Generic.List<System.String>();
            foreach (var item in JsonElementReader.GetArray(json))
            {
                if (JsonElementReader.IsString(item) == false)
                {
                    ArrayExtensions.Append<string>(result, null);
                    continue;
                }

                var value = JsonElementReader.GetStringValue(item);
                ArrayExtensions.Append(result, new[] { value });
            }

            return result;
        }
        /// <summary>
        /// Null appears as an allowed item only when preserveNull is true.
        /// </summary>
        protected override IArraySchema BuildJsonSchema()
        {
            var oneOfSchemas = new System.Collections.Generic.List<JsonSchemaDescription>();
            if (this.preserveNull)
            {
                ArrayExtensions.Append(oneOfSchemas, new JsonSchemaDescription[] { NullSchema._jsonSchemaNullDescription });
            }

            ArrayExtensions.Append(oneOfSchemas, new JsonSchemaDescription[] { new StringSchema(null) });
            return new ArraySchema(oneOfSchemas, null, null);
        }
    }

    /// <summary>
    /// Leaves the type test to the base check and adds error reporting on top of it.
    /// </summary>
    internal class BoolConverter : ValueConverterBase<System.Boolean>
    {
        public BoolConverter(bool regFeatureFlags) : base(regFeatureFlags) { }
        public override bool _canConvert(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            var valid = base._canConvert(json, converter);

            if (valid == false)
            {
                // A JSON null is rejected without a report, so null is not treated as an error;
                // any other mismatch is reported with this converter's code.
                if (JsonElementReader.IsNullElement(json) == false)
                {
                    this.ReportConversionError(json, converter, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(53));
                }
            }

            return valid;
        }
        public override System.Boolean _fromJson(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            return JsonElementReader.GetBoolean(json);
        }
    }

    /// <summary>
    /// Base for converters that carry a default strictness and share one rule for reporting errors.
    /// Its _canConvert accepts everything unless overridden.
    /// </summary>
    internal abstract class JsonConverterBase2<T0> : IJsonConverter<T0>
    {
        /// <summary>
        /// Strictness used when the config is null or leaves _strictMode unset.
        /// </summary>
        protected readonly bool defaultStrictMode;
        public abstract T0 _fromJson(System.Text.Json.JsonElement json, IJsonConversionConfig converter);
        public JsonConverterBase2(bool regFeatureFlags)
        {
            this.defaultStrictMode = regFeatureFlags;
        }
        public virtual bool _canConvert(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            return true;
        }
        /// <summary>
        /// Throws an ErrorMessageException carrying the value only in strict mode. Otherwise it
        /// does nothing, so callers must still return false themselves to reject input.
        /// </summary>
        protected void ReportConversionError(object value, IJsonConversionConfig converter, GrapeCity.DataVisualization.Chart.ErrorCode errorCode = GrapeCity.DataVisualization.Chart.ErrorCode.UnexpectedValue)
        {
            if (this.IsStrictMode(converter))
            {
                throw new ErrorMessageException(errorCode, new object[] { value });
            }
        }
        /// <summary>
        /// The config's explicit flag overrides the default: a converter built with true but given
        /// a config whose _strictMode is false gets false.
        /// </summary>
        protected bool IsStrictMode(IJsonConversionConfig converter)
        {
            if (converter is null || (converter._strictMode is null))
            {
                return this.defaultStrictMode;
            }

            return converter._strictMode.Value;
        }
    }

    internal class IntConverter : ConverterBase<System.Int32>
    {
        public IntConverter(bool regFeatureFlags) : base(regFeatureFlags) { }
        public override bool _canConvert(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            // Null is rejected before the base check, so it never produces a report.
            if (JsonElementReader.IsNullElement(json))
            {
                return false;
            }

            // GetNumber runs only after the base check passes, because of the short-circuit. A
            // number that fails _isInteger is reported and rejected.
            if (base._canConvert(json, converter) && HashHelper._isInteger(JsonElementReader.GetNumber(json)))
            {
                return true;
            }

            this.ReportConversionError(json, converter, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(18));
            return false;
        }
        /// <summary>
        /// Ignores strictness: a number that fails _isInteger throws ChartException2 even outside
        /// strict mode.
        /// </summary>
        public override System.Int32 _fromJson(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            var value = JsonElementReader.GetNumber(json);
            if (HashHelper._isInteger(value))
            {
                return (int)value;
            }

            throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), new object[] { json });
        }
        protected override INumberSchema BuildJsonSchema()
        {
            return new IntegerSchema(null, null, false, false);
        }
    }

    /// <summary>
    /// Accepts only JSON null, which it turns into the value supplied at construction.
    /// </summary>
    internal class ObjectConverter : JsonConverterBase2<System.Object>, ISchemaDescribable
    {
        private System.Object defaultValue;
        public ObjectConverter(bool regFeatureFlags, System.Object defaultValue = null) : base(regFeatureFlags)
        {
            this.defaultValue = defaultValue;
        }
        public override bool _canConvert(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            if (JsonElementReader.IsNullElement(json))
            {
                // With no default, null is always accepted. With a default, null is refused only
                // when the config sets strict mode explicitly.
                if (this.defaultValue != null)
                {
                    // This reads the config flag directly, so a null config accepts null, and the
                    // constructor default does not apply.
                    if (converter != null && converter._strictMode == true)
                    {
                        this.ReportConversionError(json, converter, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(16));
                        return false;
                    }
                }

                return true;
            }

            // Any non-null element is rejected without a report.
            return false;
        }
        /// <summary>
        /// Non-null input throws ChartException2 whatever the strictness.
        /// </summary>
        public override System.Object _fromJson(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            if (JsonElementReader.IsNullElement(json))
            {
                return this.defaultValue;
            }

            throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), new object[] { json });
        }
        /// <summary>
        /// Describes the converter as accepting only null, whatever the default value.
        /// </summary>
        public JsonSchemaDescription _getJsonSchemaDescription()
        {
            return NullSchema._jsonSchemaNullDescription;
        }
    }

    internal class DoubleConverter : ConverterBase<System.Double>
    {
        public DoubleConverter(bool regFeatureFlags) : base(regFeatureFlags) { }
        public override bool _canConvert(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            var valid = base._canConvert(json, converter);
            if (valid == false)
            {
                // As in BoolConverter, null is rejected without a report and any other mismatch is
                // reported.
                if (JsonElementReader.IsNullElement(json) == false)
                {
                    this.ReportConversionError(json, converter, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(17));
                }
            }

            return valid;
        }
        public override System.Double _fromJson(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            return JsonElementReader.GetNumber(json);
        }
    }

    /// <summary>
    /// Reads enum values given as JSON numbers and returns them as Int32, checked against the enum
    /// type given at construction.
    /// </summary>
    internal class EnumConverter : JsonConverterBase2<System.Int32>, ISchemaDescribable
    {
        private readonly System.Type enumType;
        /// <summary>
        /// Stays null until the first schema request builds it; it is then cached.
        /// </summary>
        private INumericEnumSchema enumSchema;
        public EnumConverter(bool regFeatureFlags, System.Type enumType) : base(regFeatureFlags)
        {
            this.enumType = enumType;
            this.enumSchema = null;
        }
        public override bool _canConvert(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            // Only numbers are considered; a string, even one naming a member, is rejected without
            // a report.
            if (JsonElementReader.IsNumber(json))
            {
                if (EnumHelper._toEnumValueOrNull(json, this.enumType).HasValue == true)
                {
                    return true;
                }

                // A number that does not map to the enum is reported and rejected.
                this.ReportConversionError(json, converter, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(16));
                return false;
            }

            return false;
        }
        /// <summary>
        /// Repeats the check from _canConvert and throws ChartException2 whatever the strictness
        /// when the number does not map.
        /// </summary>
        public override System.Int32 _fromJson(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            if (JsonElementReader.IsNumber(json))
            {
                System.Int32? result = EnumHelper._toEnumValueOrNull(json, this.enumType);
                
                if(result.HasValue == true)
                {
                    return result.Value;
                }
            }

            throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), new object[] { json });
        }
        /// <summary>
        /// Lists the numeric value of each enum member found through its string values; names that
        /// do not map to a value are left out.
        /// </summary>
        public JsonSchemaDescription _getJsonSchemaDescription()
        {
            // Only the first call builds the schema; later calls return the cached one.
            if (this.enumSchema == null)
            {
                System.Type enumType = this.enumType;
                System.Collections.Generic.List<System.Double> enumValues = new System.Collections.Generic.List<System.Double>();
                foreach (var item in EnumHelper._getEnumStringValues(enumType))
                {
                    System.Int32? value = EnumHelper._toEnumValueOrNull(item, enumType);
                    if (value.HasValue)
                    {
                        ArrayExtensions.Append(enumValues, new double[] { value.Value });
                    }
                }
                this.enumSchema = new NumberEnumSchema(enumValues);
            }
            return this.enumSchema;
        }
    }

    /// <summary>
    /// Reads a single JSON number, not an array, and wraps it in a one-element list.
    /// </summary>
    internal class IntListConverter : ConverterBase<System.Collections.Generic.List<System.Int32>>
    {
        public IntListConverter(bool regFeatureFlags) : base(regFeatureFlags) { }
        public override bool _canConvert(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            if (base._canConvert(json, converter) == false)
            {
                return false;
            }

            bool strictMode = this.IsStrictMode(converter);
            double value = JsonElementReader.GetNumber(json);
            if (HashHelper._isInteger(value))
            {
                return true;
            }

            // Outside strict mode a fractional number is reported but still accepted, unless it is
            // NaN. In strict mode it is rejected.
            this.ReportConversionError(json, converter, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(18));
            if (double.IsNaN(value) || strictMode)
            {
                return false;
            }

            return true;
        }
        public override System.Collections.Generic.List<System.Int32> _fromJson(System.Text.Json.JsonElement json, IJsonConversionConfig converter)
        {
            // Floors rather than truncates: 2.7 gives [2] and -2.5 gives [-3]. This covers the
            // fractional values accepted above outside strict mode.
            var value = (int)System.Math.Floor(JsonElementReader.GetNumber(json));
            return new System.Collections.Generic.List<int>() { value };
        }
        protected override INumberSchema BuildJsonSchema()
        {
            return new IntegerSchema(null, null, false, false);
        }
    }
}
