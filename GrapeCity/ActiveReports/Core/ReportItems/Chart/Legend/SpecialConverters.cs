/*
 * These are specialised converters that turn System.Text.Json elements into chart option objects,
 * and several of them also describe the input they accept as a JSON schema. The list converters
 * derive from ListConverterBase and supply the element converters that the base class works with.
 * Some of them then remove null entries from the list the base class returns. Most of the
 * boolean-driven converters map false to null and true to a newly built option object with fixed
 * settings, passing the context's strict mode into that object. Some of the number converters
 * check the value in _canConvert, and on rejection they report a conversion error and return
 * false, before _fromJson reads the number.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System;
    using System.Text.Json;
    using System.Collections.Generic;
    using Q = GrapeCity.DataVisualization.Options;
    using C = GrapeCity.DataVisualization.Chart;

    /// <summary>
    /// Reads a JSON array into a List&lt;double&gt;. The array is cut to the length given by
    /// EmbeddedArrays.GetInt(2), and the configured default stands in for every entry that is not a
    /// number.
    /// </summary>
    internal class DefaultedDoubleListConverter
        :
        CollectionConverterBase<List<double>>
    {
        /// <summary>
        /// This is the value appended in place of each entry that is not a number, so the output
        /// keeps one slot for every kept input element, in the same order.
        /// </summary>
        private readonly double defaultValue;
        public DefaultedDoubleListConverter(
            bool isArray,
            double defaultValue
            )
            : base(isArray)
        {

            this.defaultValue = defaultValue;
        }

        /// <summary>
        /// Acceptance is handed to omk with the same length constant that _fromJson uses as the cap
        /// and that BuildJsonSchema passes as both counts. If one of these changes, the other two
        /// should change with it.
        /// </summary>
        public override bool _canConvert(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            return (
                omk(
                    jToken,
                    context,
                    EmbeddedArrays.GetInt(2)
                    )
                );
        }

        public override List<double> _fromJson(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            List<double> result = new List<double>();
            var jArray = JsonElementReader.GetArray(jToken);
            var defaultValue = this.defaultValue;
            // Arrays longer than the cap are cut to their first maxLength elements instead of
            // being rejected. For example, if the cap were 3, the array [1,2,3,4] would give three
            // values.
            var maxLength = EmbeddedArrays.GetInt(2);
            if (jArray.Count > maxLength)
            {
                jArray = ArrayExtensions.slice(jArray, 0, maxLength);
            }

            foreach (var value in jArray)
            {
                // Strings, nulls or objects inside the array raise no error and become
                // defaultValue. With a default of 0, the array [1,"x"] gives [1,0].
                if (!JsonElementReader.IsNumber(value))
                {
                    ArrayExtensions.Append(result, defaultValue);
                    continue;
                }

                ArrayExtensions.Append(result, JsonElementReader.GetNumber(value));
            }
            return result;
        }

        /// <summary>
        /// The schema holds one number item description with no bounds, and passes the length
        /// constant as both count arguments to ArraySchema.
        /// </summary>
        protected override IArraySchema BuildJsonSchema()
        {
            var descriptions = new List<JsonSchemaDescription>();

            ArrayExtensions.Append<JsonSchemaDescription>(
                descriptions,
                new NumberSchema(
                    null,
                    null,
                    false,
                    false
                )
            );

            return new ArraySchema(
                descriptions,
                EmbeddedArrays.GetInt(2),
                EmbeddedArrays.GetInt(2)
            );
        }
    }

    /// <summary>
    /// Builds a SortOption list through ListConverterBase from three element converters, and then
    /// removes null results.
    /// </summary>
    internal class NullFilteredListConverter
        :
        ListConverterBase<SortOption>
    {
        public NullFilteredListConverter(
            bool isArray,
            bool allowArray = true
            )
            : base(
                isArray,
                allowArray
                )
        {
        }

        protected override IJsonConverter<SortOption> CreatePrimaryConverter()
        {
            // This is the primary element converter. It must stay the same type as schema_0 in
            // CreateSchemaDescription.
            return new AceObjectConverter(
                this.defaultStrictMode
                );
        }

        protected override IJsonConverter<SortOption> CreateSecondaryConverter()
        {
            // The secondary converter gets a null second argument and an error code taken from
            // EmbeddedArrays.GetInt(16), the same arguments used for schema_2 below.
            return new OrderTypeConverter2(
                this.defaultStrictMode,
                null,
                (C.ErrorCode)EmbeddedArrays.GetInt(16)
                );
        }

        protected override IJsonConverter<SortOption> __n8b9794607bbcacfe485db95b()
        {
            // The third element converter supplied to the base class. It matches schema_1 in the
            // schema.
            return new OrderTypeConverter(
                this.defaultStrictMode
                );
        }

        /// <summary>
        /// The base conversion runs first, and then every null element is filtered out, so the
        /// returned list can be shorter than the JSON array instead of holding null slots.
        /// </summary>
        public override List<SortOption> _fromJson(
            JsonElement jElement,
            IJsonConversionConfig context
            )
        {
            var base2 = base._fromJson(
                jElement,
                context
                );

            return
                ArrayExtensions.filter(
                base2,
                x => x != null
                );
        }

        /// <summary>
        /// The schema lists the descriptions of the same three converter types that the Create
        /// methods above return. If the two sets drift apart, the schema would describe input
        /// different from the input that is actually parsed.
        /// </summary>
        protected override JsonSchemaDescription CreateSchemaDescription()
        {
            var descriptions = new List<JsonSchemaDescription>();

            var schema_0 = new AceObjectConverter(
                this.defaultStrictMode
                );
            var schema_1 = new OrderTypeConverter(
                this.defaultStrictMode
                );
            var schema_2 = new OrderTypeConverter2(
                this.defaultStrictMode,
                null,
                (C.ErrorCode)EmbeddedArrays.GetInt(16)
                );

            ArrayExtensions.Append(
                descriptions,
                schema_0._getJsonSchemaDescription()
                );

            ArrayExtensions.Append(
                descriptions,
                schema_1._getJsonSchemaDescription()
                );

            ArrayExtensions.Append(
                descriptions,
                schema_2._getJsonSchemaDescription()
                );

            // Both count arguments are null here, so no item-count limits are set, unlike
            // DefaultedDoubleListConverter.
            return
                new ArraySchema(
                descriptions,
                null,
                null
                );
        }
    }

    /// <summary>
    /// Builds an AcjOptions list with AcjConverter as the primary element converter and
    /// SymbolItemConverter as the secondary one. _fromJson is not overridden, so no null filtering
    /// happens in this class.
    /// </summary>
    internal class SeriesListConverter
        :
        ListConverterBase<AcjOptions>
    {
        public SeriesListConverter(
            bool isArray,
            bool allowArray = true
         )
            : base(
                isArray,
                allowArray
                )
        {
        }

        protected override IJsonConverter<AcjOptions> CreatePrimaryConverter()
        {
            var schema = new AcjConverter(
                defaultStrictMode
                );
            return schema;
        }

        protected override IJsonConverter<AcjOptions> CreateSecondaryConverter()
        {
            // SymbolItemConverter is built here with null and false, the same arguments as
            // schema_1 in the schema, so the two stay in step.
            var schema = new SymbolItemConverter(
                defaultStrictMode,
                null,
                false
                );

            return schema;
        }

        /// <summary>
        /// The schema lists only the two element descriptions and adds no null entry, unlike
        /// AxisListConverter and ValueListConverter2.
        /// </summary>
        protected override JsonSchemaDescription CreateSchemaDescription()
        {
            var descriptions = new List<JsonSchemaDescription>();

            var schema_0 = new AcjConverter(defaultStrictMode);
            var schema_1 = new SymbolItemConverter(
                defaultStrictMode,
                null,
                false
                );

            ArrayExtensions.Append(
                descriptions,
                schema_0._getJsonSchemaDescription()
                );

            ArrayExtensions.Append(
                descriptions,
                schema_1._getJsonSchemaDescription()
                );

            return
                new ArraySchema(
                descriptions,
                null,
                null
                );
        }
    }

    /// <summary>
    /// Builds an ITransform list with SchemaProvider as its only element converter. No secondary
    /// converter is supplied.
    /// </summary>
    internal class AxisListConverter
        :
        ListConverterBase<ITransform>
    {
        public AxisListConverter(
            bool isArray,
            bool allowArray = true
             )
            : base(
                isArray,
                allowArray
                )
        {
        }

        protected override IJsonConverter<ITransform> CreatePrimaryConverter()
        {
            var schema = new SchemaProvider(
                defaultStrictMode
                );

            return schema;
        }

        protected override JsonSchemaDescription CreateSchemaDescription()
        {
            var descriptions = new List<JsonSchemaDescription>();

            var schema_0 = new SchemaProvider(
                defaultStrictMode
                );

            ArrayExtensions.Append(
                descriptions,
                schema_0._getJsonSchemaDescription()
                );

            // The null description is added, so the schema also allows null entries. This class
            // does not override _fromJson and does no null filtering of its own.
            ArrayExtensions.Append(
                descriptions,
                NullSchema._jsonSchemaNullDescription
                );

            return
                new ArraySchema(
                descriptions,
                null,
                null
                );
        }
    }

    /// <summary>
    /// Builds a ChartAxis2 list with tu as its only element converter, and removes null results
    /// after conversion.
    /// </summary>
    internal class ValueListConverter2
        :
        ListConverterBase<ChartAxis2>
    {
        public ValueListConverter2(
             bool isArray,
             bool allowArray = true
             )
            : base(
                isArray,
                allowArray
                )
        {
        }

        protected override IJsonConverter<ChartAxis2> CreatePrimaryConverter()
        {
            var schema = new tu(
                defaultStrictMode
                );

            return schema;
        }

        protected override JsonSchemaDescription CreateSchemaDescription()
        {
            var descriptions = new List<JsonSchemaDescription>();

            var schema_0 = new tu(
                defaultStrictMode
                );

            ArrayExtensions.Append(
                descriptions,
                schema_0._getJsonSchemaDescription()
                );

            // The schema allows null entries, yet _fromJson below removes null results, so null
            // items accepted in the input never reach the returned list.
            ArrayExtensions.Append(
                descriptions,
                NullSchema._jsonSchemaNullDescription
                );

            return
                new ArraySchema(
                descriptions,
                null,
                null
                );
        }

        /// <summary>
        /// Same pattern as NullFilteredListConverter._fromJson: base conversion first, then every
        /// null element is dropped.
        /// </summary>
        public override List<ChartAxis2> _fromJson(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            var base2 = base._fromJson(
                jToken,
                context
                );

            return
                ArrayExtensions.filter(
                base2,
                x => x != null
                );
        }
    }

    /// <summary>
    /// Maps a JSON boolean to an IAnimation. False gives null. True gives AnimationOptions with no
    /// fields set here, unlike AnimationConverter, which fills in mode, duration, easing and delay.
    /// </summary>
    internal class PrimaryConverter
        :
        ValueConverterBase<IAnimation>
    {
        public PrimaryConverter(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override IAnimation _fromJson(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            if (!JsonElementReader.GetBoolean(jToken))
            {
                return null;
            }

            // Every option object built in this file gets null as its first constructor argument
            // and the context's strict mode as its second.
            var result = new AnimationOptions(null, context._strictMode);

            return result;
        }
    }

    /// <summary>
    /// Maps a boolean to an IBinning. False gives null, and true gives a StepsOption with no fields
    /// set here.
    /// </summary>
    internal class SecondaryConverter
        :
        ValueConverterBase<IBinning>
    {
        public SecondaryConverter(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override IBinning _fromJson(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            if (!JsonElementReader.GetBoolean(jToken))
            {
                return null;
            }

            var result = new StepsOption(null, context._strictMode);

            return result;
        }
    }

    /// <summary>
    /// Maps a boolean to a string list. False gives null and true gives an empty list, so a caller
    /// can tell an absent list apart from an empty one.
    /// </summary>
    internal class StringListConverter4
        :
        ValueConverterBase<List<string>>
    {
        public StringListConverter4(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override List<string> _fromJson(
            JsonElement jElement,
            IJsonConversionConfig context
            )
        {

            if (!JsonElementReader.GetBoolean(jElement))
            {
                return null;
            }

            var result = new List<string>();

            return result;
        }
    }

    /// <summary>
    /// Maps a boolean to an IAnimationScaled. False gives null, and true gives a ScaleAnimation
    /// with no fields set here.
    /// </summary>
    internal class LabelConverter
        :
        ValueConverterBase<IAnimationScaled>
    {
        public LabelConverter(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override IAnimationScaled _fromJson(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            if (!JsonElementReader.GetBoolean(jToken))
            {
                return null;
            }

            var result = new ScaleAnimation(null, context._strictMode);
            return result;
        }
    }

    /// <summary>
    /// Maps a boolean to a nullable int: true gives null and false gives 0. This mapping runs the
    /// opposite way from the other boolean converters in this file.
    /// </summary>
    internal class NullableIntConverter
        :
        ValueConverterBase<int?>
    {
        public NullableIntConverter(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override int? _fromJson(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            if (JsonElementReader.GetBoolean(jToken))
            {
                return null;
            }

            var result = 0;

            return result;
        }
    }

    /// <summary>
    /// Always returns an object, never null. The boolean is copied into enabled, so false gives
    /// ColorScaleOptions with enabled = false and true gives one with enabled = true.
    /// </summary>
    internal class EnabledFlagConverter
        :
        ValueConverterBase<IGradient>
    {
        public EnabledFlagConverter(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override IGradient _fromJson(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            var enabled = JsonElementReader.GetBoolean(jToken);

            var result = new ColorScaleOptions(null, context._strictMode)
            {
                enabled = enabled
            };
            return result;
        }
    }

    /// <summary>
    /// Maps a boolean to an IAnimation. False gives null. True gives AnimationOptions with fixed
    /// settings instead of the bare object that PrimaryConverter returns.
    /// </summary>
    internal class AnimationConverter
        :
        ValueConverterBase<IAnimation>
    {
        public AnimationConverter(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override IAnimation _fromJson(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            if (!JsonElementReader.GetBoolean(jToken))
            {
                return null;
            }

            // Mode and easing are enum casts from 1 and 0. Duration and startDelay come from the
            // embedded tables at int index 22 and double index 15.
            var result = new AnimationOptions(null, context._strictMode)
            {
                mode = (Q.AnimationMode)1,
                duration = EmbeddedArrays.GetInt(22),
                easing = (Q.AnimationEasing)0,
                startDelay = EmbeddedArrays.GetDouble(15)
            };
            return result;
        }
    }

    /// <summary>
    /// Accepts only a JSON boolean, and only when strict mode is explicitly false. Conversion then
    /// always gives an empty PaletteColor list.
    /// </summary>
    internal class PointListConverter
        :
        JsonConverterBase2<List<PaletteColor>>
    {
        public PointListConverter(
              bool isArray
             )
            : base(
                isArray
                )
        {
        }

        public override bool _canConvert(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            if (JsonElementReader.IsBoolean(jToken))
            {
                // Three strict-mode cases apply. If _strictMode is false, the boolean is accepted.
                // If _strictMode is null, HasValue is false, so the method reports an error and
                // returns false. If _strictMode is true, GetValueOrDefault is true, which also
                // leads to the error branch.
                if (context._strictMode.HasValue && !context._strictMode.GetValueOrDefault())
                {
                    return true;
                }
                else
                {
                    this.ReportConversionError(
                        jToken,
                        context,
                        (C.ErrorCode)EmbeddedArrays.GetInt(16)
                        );
                    return false;
                }
            }
            else
            {
                // A value that is not a boolean is rejected without reporting an error, unlike a
                // boolean given in strict or unset mode.
                return false;
            }
        }

        public override List<PaletteColor> _fromJson(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            // The boolean's value is not read, so true and false both give the same empty list.
            var dataLabels = new List<PaletteColor>();

            return dataLabels;
        }
    }

    /// <summary>
    /// Maps a boolean to a connecting line style. False gives null. True gives ConnectingLineStyle
    /// with a null stroke and a stroke width of 1.
    /// </summary>
    internal class StrokeConverter
        :
        ValueConverterBase<IConnectingLineStyle>
    {
        public StrokeConverter(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override IConnectingLineStyle _fromJson(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            if (!JsonElementReader.GetBoolean(jToken))
            {
                return null;
            }

            var result = new ConnectingLineStyle(null, context._strictMode)
            {
                stroke = null,
                strokeWidth = 1,
            };
            return result;
        }
    }

    /// <summary>
    /// Same shape as StrokeConverter, except that true gives a StrictCloneableOption returned as
    /// StyleOption, with a null stroke and a stroke width of 1.
    /// </summary>
    internal class StrokeStyleConverter
        :
        ValueConverterBase<StyleOption>
    {
        public StrokeStyleConverter(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override StyleOption _fromJson(
            JsonElement jElement,
            IJsonConversionConfig context
            )
        {
            if (!JsonElementReader.GetBoolean(jElement))
            {
                return null;
            }

            var result = new StrictCloneableOption(null, context._strictMode)
            {
                stroke = null,
                strokeWidth = 1,
            };
            return result;
        }
    }

    /// <summary>
    /// Wraps the single value from CreatePrimitiveValue in a one-element list, so a scalar such as
    /// 5 gives a list holding one ChartValue.
    /// </summary>
    internal class PointCollectionConverter
        :
        PrimitiveConverter<List<ChartValue>>
    {
        public PointCollectionConverter(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override List<ChartValue> _fromJson(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {

            var result = new List<ChartValue>();
            var base2 = CreatePrimitiveValue(
                jToken,
                context
                );

            ArrayExtensions.Append(result, base2);

            return result;
        }
    }

    /// <summary>
    /// Returns the CreatePrimitiveValue result unchanged. PointCollectionConverter is the
    /// list-wrapping variant of this converter.
    /// </summary>
    internal class PointConverter
        :
        PrimitiveConverter<ChartValue>
    {
        public PointConverter(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override ChartValue _fromJson(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {

            var result = CreatePrimitiveValue(
                jToken,
                context
                );

            return result;
        }
    }

    /// <summary>
    /// Converts a date element into a ValueOption whose value comes from getTime.
    /// </summary>
    internal class DateValueConverter
        :
        JsonConverterBase2<ValueOption>
    {
        public DateValueConverter(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override bool _canConvert(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            // The element is accepted only if IsUnknownKind holds and the time read through
            // ReadNull is not NaN. In every other case the method reports the error code at
            // EmbeddedArrays.GetInt(16) and returns false.
            var res = (
                JsonElementReader.IsUnknownKind(jToken)
                &&
                !NumberUtil.isNaN(
                    JsonElementReader.ReadNull(jToken).getTime()
                    )
                );

            if (res)
            {
                return true;
            }
            else
            {
                this.ReportConversionError(
                    jToken,
                    context,
                    (C.ErrorCode)EmbeddedArrays.GetInt(16)
                    );

                return false;
            }
        }

        public override ValueOption _fromJson(
            JsonElement jElement,
            IJsonConversionConfig context
            )
        {
            var result = new ValueOption2(
                null,
                context._strictMode
                );

            // The raw element is stored through _setOption before Type and value are set. Value
            // uses the same ReadNull(...).getTime() read that _canConvert checked, so the value
            // stored is the one that passed the NaN test.
            result._setOption(jElement);
            result.Type = (Q.ValueOptionType)1;
            result.value = (
                JsonElementReader
                .ReadNull(jElement)
                .getTime()
                );

            return result;
        }
    }

    /// <summary>
    /// Converts a number into a DateAxisOptions value. The number must be strictly greater than the
    /// bound EmbeddedArrays.GetDouble(0).
    /// </summary>
    internal class DateRangeConverter
        :
        ConverterBase<IAxisUnit>
    {
        public DateRangeConverter(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override bool _canConvert(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            // The base type check runs first. If it fails, the method returns false without
            // reporting an error here.
            if (!base._canConvert(
                    jToken,
                    context
                    ))
            {
                return false;
            }

            // The test is a strict greater-than, so a number equal to the bound is rejected with
            // error code EmbeddedArrays.GetInt(23). NumericStringConverter, by contrast, uses >=
            // on the same bound.
            if (JsonElementReader.GetNumber(jToken) > EmbeddedArrays.GetDouble(0))
            {
                return true;
            }

            this.ReportConversionError(
                jToken,
                context,
                (C.ErrorCode)EmbeddedArrays.GetInt(23)
                );
            return false;
        }

        public override IAxisUnit _fromJson(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            var val = JsonElementReader.GetNumber(jToken);
            // The raw number is stored as value, and dateMode is left null.
            var result = new DateAxisOptions(
                null,
                context._strictMode
                )
            {
                value = val,
                dateMode = null
            };

            return result;
        }

        protected override INumberSchema BuildJsonSchema()
        {
            // The bound is the same constant checked in _canConvert. The third argument is true
            // here, while NumericStringConverter, which allows equality, passes false.
            return new NumberSchema(EmbeddedArrays.GetDouble(0), null, true, false);
        }
    }

    /// <summary>
    /// Turns one number into a BorderRadius. The same number is passed separately through
    /// ListParser._parseNumber for both the horizontal and the vertical radius.
    /// </summary>
    internal class RadiusConverter
        :
        ConverterBase<IBorderRadius>
    {
        public RadiusConverter(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override IBorderRadius _fromJson(
                JsonElement jToken,
                IJsonConversionConfig context
                )
        {
            var val = JsonElementReader.GetNumber(jToken);
            var result = new BorderRadius(
                null,
                context._strictMode
                )
            {
                horizontalRadius = (
                    ListParser
                    ._parseNumber(
                        val,
                        context
                        )
                    ),
                verticalRadius = (
                    ListParser
                    ._parseNumber(
                        val,
                        context
                        )
                    ),
            };
            return result;

        }
    }

    /// <summary>
    /// Returns the result of ListParser._parseNumber as the ICornerRadii. This is the same parse
    /// that RadiusConverter applies to each radius.
    /// </summary>
    internal class NumberParseConverter
        :
        ConverterBase<ICornerRadii>
    {
        public NumberParseConverter(
                bool isArray
                )
            : base(isArray)
        {

        }

        public override ICornerRadii _fromJson(
                JsonElement jToken,
                IJsonConversionConfig context
                )
        {
            var val = JsonElementReader.GetNumber(jToken);

            return ListParser._parseNumber(
                val,
                context
                );
        }
    }

    internal class ConcatTypeConverter
        :
        EnumConverterBase<IConcat>
    {
        public ConcatTypeConverter(
            bool isArray
            )
            : base(
                isArray,
                typeof(
                    Q.ConcatType
                    )
                )
        {
        }

        public override IConcat _fromJson(
                JsonElement jToken,
                IJsonConversionConfig context
                )
        {
            // The enum value is read as nullable against Q.ConcatType. If no enum value matches,
            // the method throws instead of returning null, which ends the whole conversion.
            var enumValue = EnumHelper._toEnumValueOrNull(
                jToken,
                typeof(Q.ConcatType)
                );

            if (enumValue.HasValue)
            {
                var s = EnumHelper._enumValueToEnum<Q.ConcatType>(
                    enumValue.Value,
                    typeof(Q.ConcatType)
                    );

                var result = new ConcatOptions(
                    null,
                    context._strictMode
                    );
                // The parsed enum is stored on a new ConcatOptions built with the context's strict
                // mode.
                result.ConcatKind = s;

                return result;
            }
            else
            {
                // The exception carries the error code at EmbeddedArrays.GetInt(24) and the
                // element that failed to convert.
                throw new ChartException2(
                    (C.ErrorCode)EmbeddedArrays.GetInt(24),
                    jToken
                    );
            }
        }
    }

    /// <summary>
    /// Turns one number into padding by building a single pixel or percentage value option and
    /// using it for all four sides.
    /// </summary>
    internal class PaddingConverter
        :
        ConverterBase<PaddingOption>
    {
        public PaddingConverter(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override PaddingOption _fromJson(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            // The number and the element are passed with the bound EmbeddedArrays.GetDouble(0),
            // 1.0, true and false. That factory decides how the number is read.
            var val = ValueOptionFactory._parseNumberPixelPercentageValueOption(
                JsonElementReader.GetNumber(jToken),
                jToken,
                EmbeddedArrays.GetDouble(0),
                1.0,
                true,
                false
                );

            // The same val is assigned to left, right, top and bottom, so a single number gives
            // uniform padding.
            var result = new PixelPercentageThickness(
                null,
                context._strictMode
                )
            {
                left = val,
                right = val,
                top = val,
                bottom = val
            };

            return result;
        }
    }

    /// <summary>
    /// Turns a number into its string form after an optional lower-bound check.
    /// </summary>
    internal class NumericStringConverter
        :
        ConverterBase<string>
    {
        public NumericStringConverter(
            bool isArray
            )
            : base(isArray)
        {
        }

        public override bool _canConvert(
            JsonElement jToken,
            IJsonConversionConfig context
            )
        {
            if (!base._canConvert(
                    jToken,
                    context
                    ))
            {
                return false;
            }

            var value = JsonElementReader.GetNumber(jToken);
            var strictMode = context._strictMode;

            // If strict mode is unset, every number passes. If strict mode is set, whether true or
            // false, a number below EmbeddedArrays.GetDouble(0) is rejected with error code
            // GetInt(16), while a number equal to the bound passes.
            if (!strictMode.HasValue || value >= EmbeddedArrays.GetDouble(0))
            {
                return true;
            }

            this.ReportConversionError(
                jToken,
                context,
                (C.ErrorCode)EmbeddedArrays.GetInt(16)
                );
            return false;
        }

        public override string _fromJson(
                JsonElement jToken,
                IJsonConversionConfig context
                )
        {
            var val = JsonElementReader.GetNumber(jToken);
            // The number is formatted by NumberExtensions.toString, not by double.ToString.
            var result = NumberExtensions.toString(val);

            return result;
        }

        protected override INumberSchema BuildJsonSchema()
        {
            // The schema uses the same lower bound as _canConvert, with false as the third
            // argument, where DateRangeConverter passes true.
            return new NumberSchema(EmbeddedArrays.GetDouble(0), null, false, false);
        }
    }
}
