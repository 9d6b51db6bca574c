/*
 * Turns chart option JSON into typed objects. A transform converter picks one of four transform
 * classes, either from an explicit type or, when there is none, from which properties are present.
 * An aggregate converter turns an "aggregate" property into a field filter, a measure or empty
 * options, and a value-option converter accepts elements whose type and numeric value pass
 * validation. Each _canConvert reports a conversion error to the context and returns false, while
 * the matching _fromJson rechecks the same conditions without reporting and returns null. Two list
 * converters wrap item converters, and every object built here is filled by
 * JsonHelper.ApplyOptions using the context's strict mode.
 */
using System.Linq;
using System.Collections.Generic;
using System.Text.Json;
using System.Text.Encodings.Web;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Converts one transform element into an ITransform, choosing among AggregateTransform,
    /// BinTransform, DataTransform and TransformOptions.
    /// </summary>
    internal class SchemaProvider : JsonConverterBase<ITransform>
    {
        public SchemaProvider(bool strictMode)
          : base(strictMode)
        {
        }

        /// <summary>
        /// Accepts an element the base check passes when "type" is absent, null, or resolves to
        /// Aggregate, Bin, Calculate or Unpivot; an unresolvable type is reported, while a
        /// resolvable but unlisted one is rejected silently.
        /// </summary>
        public override bool _canConvert(JsonElement json, IJsonConversionConfig ctx)
        {
            TransformType? nullable5;
            if (base._canConvert(json, ctx))
            {
                if (JsonElementReader.HasProperty(json, "type"))
                {
                    JsonElement json2 = JsonElementReader.GetProperty(json, "type");
                    // A null type is accepted here, so _fromJson must then infer the transform
                    // from the other properties.
                    if (JsonElementReader.IsNullElement(json2))
                    {
                        return true;
                    }

                    // The raw value is resolved to an integer first and then mapped to the enum,
                    // so a type that fails either step ends up as null and is reported below.
                    int? nullable3 = EnumHelper._toEnumValueOrNull(json2, typeof(TransformType));
                    if (nullable3.HasValue)
                    {
                        nullable5 = EnumHelper._enumValueToEnum<TransformType>(nullable3.Value, typeof(TransformType));
                    }
                    else
                    {
                        nullable5 = null;
                    }

                    TransformType? nullable7 = nullable5;
                    if (!nullable7.HasValue)
                    {
                        ReportConversionError(json2, ctx, (ErrorCode)EmbeddedArrays.GetInt(16));
                        return false;
                    }

                    switch (nullable7.GetValueOrDefault())
                    {
                        case TransformType.Aggregate:
                            return true;
                        case TransformType.Bin:
                            return true;
                        case TransformType.Calculate:
                            return true;
                        case TransformType.Unpivot:
                            return true;
                    }

                    // Reached only for enum values outside the four handled cases; no error is
                    // reported for them.
                    return false;
                }

                // Without a "type" property the element is accepted, and _fromJson infers the
                // transform from the properties present.
                return true;
            }

            return false;
        }

        /// <summary>
        /// With a resolvable type, the matching class is built only if that type's required
        /// properties exist. Otherwise the first match in a fixed property-based order wins, and
        /// null means no transform could be built.
        /// </summary>
        public override ITransform _fromJson(JsonElement json, IJsonConversionConfig ctx)
        {
            int? nullable3;
            TransformType? nullable;
            if (JsonElementReader.HasProperty(json, "type"))
            {
                nullable3 = EnumHelper._toEnumValueOrNull(JsonElementReader.GetProperty(json, "type"), typeof(TransformType));
            }
            else
            {
                nullable3 = null;
            }

            if (nullable3.HasValue)
            {
                nullable = EnumHelper._enumValueToEnum<TransformType>(nullable3.Value, typeof(TransformType));
            }
            else
            {
                nullable = null;
            }

            TransformType? nullable7 = nullable;
            if (nullable7.HasValue)
            {
                switch (nullable7.GetValueOrDefault())
                {
                    case TransformType.Aggregate:
                        // An explicit Aggregate type still needs "calc"; without it the element
                        // yields null instead of an empty aggregate.
                        if (!JsonElementReader.HasProperty(json, "calc"))
                        {
                            return null;
                        }

                        return JsonHelper.ApplyOptions(new AggregateTransform(null, ctx._strictMode), json, ctx);
                    case TransformType.Bin:
                        // Bin is the only explicit type built without checking for required
                        // properties.
                        return JsonHelper.ApplyOptions(new BinTransform(null, ctx._strictMode), json, ctx);
                    case TransformType.Calculate:
                        // For example, an element whose type resolves to Calculate and has "as"
                        // but no "args" returns null.
                        if (!JsonElementReader.HasProperty(json, "as") || !JsonElementReader.HasProperty(json, "args"))
                        {
                            return null;
                        }

                        return JsonHelper.ApplyOptions(new DataTransform(null, ctx._strictMode), json, ctx);
                    case TransformType.Unpivot:
                        if (JsonElementReader.HasProperty(json, "output") && JsonElementReader.HasProperty(json, "fieldsTo") && JsonElementReader.HasProperty(json, "args"))
                        {
                            return JsonHelper.ApplyOptions(new TransformOptions(null, ctx._strictMode), json, ctx);
                        }

                        return null;
                    // Any other resolved type yields null, matching the false that _canConvert
                    // returns for it.
                    default:
                        return null;
                }
            }

            // Order decides ties: an element with both "calc" and "as"/"args" becomes an
            // AggregateTransform, because "calc" is tested first.
            if (JsonElementReader.HasProperty(json, "calc"))
            {
                return JsonHelper.ApplyOptions<ITransform>(new AggregateTransform(null, ctx._strictMode), json, ctx);
            }

            // Both looked-up property names and "args" must be present for a BinTransform to be
            // inferred.
            if (JsonElementReader.HasProperty(json, ResourceStrings.LookupString("", 63204))
                && JsonElementReader.HasProperty(json, ResourceStrings.LookupString("", 62732))
                && JsonElementReader.HasProperty(json, "args"))
            {
                return JsonHelper.ApplyOptions<ITransform>(new BinTransform(null, ctx._strictMode), json, ctx);
            }

            // Checked after the Bin test, so an element matching both becomes a BinTransform.
            if (JsonElementReader.HasProperty(json, "as") && JsonElementReader.HasProperty(json, "args"))
            {
                return JsonHelper.ApplyOptions<ITransform>(new DataTransform(null, ctx._strictMode), json, ctx);
            }

            if (JsonElementReader.HasProperty(json, "output") && JsonElementReader.HasProperty(json, "fieldsTo") && JsonElementReader.HasProperty(json, "args"))
            {
                return JsonHelper.ApplyOptions<ITransform>(new TransformOptions(null, ctx._strictMode), json, ctx);
            }

            // No explicit type and no matching property set, so no transform is produced.
            return null;
        }

        /// <summary>
        /// The schema is an anyOf over the four transform references, in the same order as the
        /// switch cases.
        /// </summary>
        protected override JsonSchemaDescription BuildSchemaDescription()
        {
            List<JsonSchemaDescription> list = new List<JsonSchemaDescription>();
            JsonSchemaDescription[] params2 = new JsonSchemaDescription[1] { new ReferenceSchema("DataVisualization.AggregateTransform") };
            ArrayExtensions.Append(list, params2);
            JsonSchemaDescription[] params3 = new JsonSchemaDescription[1] { new ReferenceSchema("DataVisualization.BinTransform") };
            ArrayExtensions.Append(list, params3);
            JsonSchemaDescription[] params4 = new JsonSchemaDescription[1] { new ReferenceSchema("DataVisualization.CalculateTransform") };
            ArrayExtensions.Append(list, params4);
            JsonSchemaDescription[] params5 = new JsonSchemaDescription[1] { new ReferenceSchema("DataVisualization.UnpivotTransform") };
            ArrayExtensions.Append(list, params5);
            return new AnyOfSchema(list);
        }
    }

    /// <summary>
    /// List converter whose items are each parsed by a new AggregateOptionConverter, created with
    /// the default strict mode.
    /// </summary>
    internal class ObsoleteAttribute2 : ItemListConverter<ChartAxis2>
    {
        public ObsoleteAttribute2(bool strictMode, bool lenient = false)
          : base(strictMode, lenient)
        {
        }

        protected override IJsonConverter<ChartAxis2> CreatePrimaryConverter() => new AggregateOptionConverter(defaultStrictMode);

        /// <summary>
        /// The list schema comes from a separate converter instance, built the same way as the one
        /// used for parsing.
        /// </summary>
        protected override JsonSchemaDescription CreateSchemaDescription() => new AggregateOptionConverter(defaultStrictMode)._getJsonSchemaDescription();
    }

    /// <summary>
    /// Builds a ChartAxis2 from an element's "aggregate" property, choosing the result type by that
    /// property's JSON kind.
    /// </summary>
    internal class AggregateOptionConverter : JsonConverterBase<ChartAxis2>
    {
        public AggregateOptionConverter(bool strictMode)
          : base(strictMode)
        {
        }

        public override bool _canConvert(JsonElement json, IJsonConversionConfig ctx)
        {
            if (base._canConvert(json, ctx))
            {
                if (JsonElementReader.HasProperty(json, "aggregate"))
                {
                    JsonElement json2 = JsonElementReader.GetProperty(json, "aggregate");
                    // Only null, string or object values are allowed; a number, boolean or array
                    // is reported and rejected.
                    if (!JsonElementReader.IsNullElement(json2) && !JsonElementReader.IsString(json2) && !JsonElementReader.IsObject(json2))
                    {
                        ReportConversionError(json2, ctx, (ErrorCode)EmbeddedArrays.GetInt(16));
                        return false;
                    }

                    return true;
                }

                return true;
            }

            return false;
        }

        /// <summary>
        /// Returns null when "aggregate" is absent or null. For a string it builds a field filter,
        /// and for an object it builds a measure, falling back to empty options when the measure
        /// gets no field.
        /// </summary>
        public override ChartAxis2 _fromJson(JsonElement json, IJsonConversionConfig ctx)
        {
            if (JsonElementReader.HasProperty(json, "aggregate"))
            {
                JsonElement json2 = JsonElementReader.GetProperty(json, "aggregate");
                if (JsonElementReader.IsNullElement(json2))
                {
                    return null;
                }

                if (JsonElementReader.IsString(json2))
                {
                    IFieldFilter xu = new DataFieldOption2(null, ctx._strictMode);
                    // Options are applied from the whole element, not just the "aggregate" value,
                    // so the field must come from a sibling property.
                    JsonHelper.ApplyOptions(xu, json, ctx);
                    if (xu.field == null)
                    {
                        // A string aggregate without a resolvable field yields null rather than a
                        // partially filled filter.
                        return null;
                    }

                    return xu;
                }

                if (JsonElementReader.IsObject(json2))
                {
                    MeasureEncoding measure = new RangeAggregateOption(null, ctx._strictMode);
                    JsonHelper.ApplyOptions(measure, json, ctx);
                    if (measure.field != null)
                    {
                        return measure;
                    }

                    // An object aggregate with no field still produces a non-null EmptyOptions
                    // filled from the same element.
                    EmptyOptions empty = new EmptyOptions(null, ctx._strictMode);
                    JsonHelper.ApplyOptions(empty, json, ctx);
                    return empty;
                }

                // Reached only for value kinds that _canConvert rejects, so an unchecked call
                // returns null instead of throwing.
                return null;
            }

            return null;
        }

        /// <summary>
        /// The schema lists three references as an anyOf, built independently of the kinds
        /// _fromJson accepts.
        /// </summary>
        protected override JsonSchemaDescription BuildSchemaDescription()
        {
            List<JsonSchemaDescription> list = new List<JsonSchemaDescription>();
            JsonSchemaDescription[] params2 = new JsonSchemaDescription[1] { new ReferenceSchema("boolean") };
            ArrayExtensions.Append(list, params2);
            JsonSchemaDescription[] params3 = new JsonSchemaDescription[1] { new ReferenceSchema("array") };
            ArrayExtensions.Append(list, params3);
            JsonSchemaDescription[] params4 = new JsonSchemaDescription[1] { new ReferenceSchema(ResourceStrings.LookupString("", 57374)) };
            ArrayExtensions.Append(list, params4);
            return new AnyOfSchema(list);
        }
    }

    /// <summary>
    /// List converter for ValueOption items that passes its checkProperties flag to each
    /// ConverterBase2 it creates.
    /// </summary>
    internal class ValueOptionListConverter : ItemListConverter<ValueOption>
    {
        /// <summary>
        /// Forwarded unchanged to every item converter built for parsing or for the schema.
        /// </summary>
        private readonly bool checkProperties;
        public ValueOptionListConverter(bool strictMode, bool lenient = false, bool checkProperties = true)
          : base(strictMode, lenient)
        {
            this.checkProperties = checkProperties;
        }

        protected override IJsonConverter<ValueOption> CreatePrimaryConverter() => new ConverterBase2(defaultStrictMode, checkProperties);

        protected override JsonSchemaDescription CreateSchemaDescription() => new ConverterBase2(defaultStrictMode, checkProperties)._getJsonSchemaDescription();
    }

    /// <summary>
    /// Converts an element into a ValueOption2 after validating its optional "type" and "value"
    /// properties.
    /// </summary>
    internal class ConverterBase2 : JsonConverterBase<ValueOption>
    {
        /// <summary>
        /// When true, _fromJson returns null for any element that JsonElementReader.HasProperties
        /// reports true for, before any other check runs.
        /// </summary>
        private readonly bool checkProperties;
        public ConverterBase2(bool strictMode, bool checkProperties = true)
          : base(strictMode)
        {
            this.checkProperties = checkProperties;
        }

        /// <summary>
        /// The type check runs before the value check, so an element with a bad type is reported
        /// once and its value is never examined.
        /// </summary>
        public override bool _canConvert(JsonElement json, IJsonConversionConfig ctx)
        {
            if (base._canConvert(json, ctx))
            {
                if (ValidateType(json, ctx))
                {
                    return ValidateJsonElement(json, ctx);
                }

                return false;
            }

            return false;
        }

        /// <summary>
        /// A missing or null "type" passes; only a present value that cannot be resolved to
        /// ValueOptionType is reported.
        /// </summary>
        protected bool ValidateType(JsonElement json, IJsonConversionConfig ctx)
        {
            if (JsonElementReader.HasProperty(json, "type"))
            {
                JsonElement json2 = JsonElementReader.GetProperty(json, "type");
                if (!JsonElementReader.IsNullElement(json2) && !EnumHelper._toEnumValueOrNull(json2, typeof(ValueOptionType)).HasValue)
                {
                    ReportConversionError(json2, ctx, (ErrorCode)EmbeddedArrays.GetInt(16));
                    return false;
                }
            }

            return true;
        }

        /// <summary>
        /// Virtual so derived converters can replace the value rule while keeping the type check in
        /// _canConvert.
        /// </summary>
        protected virtual bool ValidateJsonElement(JsonElement json, IJsonConversionConfig ctx)
        {
            if (JsonElementReader.HasProperty(json, "value"))
            {
                JsonElement json2 = JsonElementReader.GetProperty(json, "value");
                if (!JsonElementReader.IsNullElement(json2))
                {
                    // The value must be a JSON number that is not NaN; for example, a quoted "5"
                    // is a string, so it is reported and rejected.
                    if (JsonElementReader.IsNumber(json2) && !NumberUtil.isNaN(JsonElementReader.GetNumber(json2)))
                    {
                        return true;
                    }

                    ReportConversionError(json2, ctx, (ErrorCode)EmbeddedArrays.GetInt(16));
                    return false;
                }
            }

            return true;
        }

        /// <summary>
        /// Mirrors the _canConvert checks but returns null without reporting, so callers that skip
        /// _canConvert still never get an invalid option.
        /// </summary>
        public override ValueOption _fromJson(JsonElement json, IJsonConversionConfig ctx)
        {
            if (checkProperties)
            {
                if (JsonElementReader.HasProperties(json))
                {
                    return null;
                }
            }

            // Same rule as ValidateType: a present, non-null type that does not resolve to
            // ValueOptionType stops conversion.
            if (JsonElementReader.HasProperty(json, "type") && !JsonElementReader.IsNullElement(JsonElementReader.GetProperty(json, "type")) && !EnumHelper._toEnumValueOrNull(JsonElementReader.GetProperty(json, "type"), typeof(ValueOptionType)).HasValue)
            {
                return null;
            }

            if (JsonElementReader.HasProperty(json, "value") && !JsonElementReader.IsNullElement(JsonElementReader.GetProperty(json, "value")))
            {
                JsonElement json2 = JsonElementReader.GetProperty(json, "value");
                // Same rule as ValidateJsonElement, including the NaN check, so the rule in
                // _fromJson does not change if a subclass overrides the virtual check.
                if (!JsonElementReader.IsNumber(json2) || NumberUtil.isNaN(JsonElementReader.GetNumber(json2)))
                {
                    return null;
                }
            }

            // Reached only after every check passes; the element's options are then applied to a
            // new ValueOption2.
            return JsonHelper.ApplyOptions(new ValueOption2(null, ctx._strictMode), json, ctx);
        }

        protected override JsonSchemaDescription BuildSchemaDescription() => new ReferenceSchema("SchemaGen.ValueOptionControl");
    }
}
