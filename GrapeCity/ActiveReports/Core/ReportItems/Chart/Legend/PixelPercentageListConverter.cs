/*
 * Parses a string of one or two '|'-separated parts into a two-slot list of value options.
 * _canConvert accepts only JSON strings: empty ones always, all strings outside strict mode, and
 * otherwise whatever the base pattern check allows. _fromJson reads the first part as a percentage
 * and bounds a numeric result, then reads the second part as pixels. Parts after the second are
 * ignored.
 */
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Provides IJsonConvertor-related methods.
    /// </summary>
    internal class PixelPercentageListConverter : PatternConverter<List<ValueOption>>
    {
        /// <summary>
        /// Creates an instance of PixelPercentageListConverter.
        /// </summary>
        public PixelPercentageListConverter(bool jsonSchemaMode) : base(jsonSchemaMode, "percentPixelStarOrList", true) { }

        /// <summary>
        /// Whether this reader can convert the Json.
        /// </summary>
        /// <returns>Whether this reader can convert the Json.</returns>
        public override bool _canConvert(JsonElement elem, IJsonConversionConfig context)
        {
            // Non-string elements, including numbers, are rejected in every mode.
            if (JsonElementReader.IsString(elem))
            {
                var s = JsonElementReader.GetStringValue(elem);
                // Null or empty text is accepted before the strict-mode check, which matches the
                // empty list that _fromJson returns for it.
                if (HashHelper._isNullOrEmptyString(s))
                {
                    return true;
                }

                var strictMode = context._strictMode;
                if (strictMode != true)
                {
                    return true;
                }

                return base._canConvert(elem, context);
            }

            return false;
        }

        /// <summary>
        /// Converts the Json to an object.
        /// </summary>
        /// <returns>The converted value.</returns>
        public override List<ValueOption> _fromJson(JsonElement elem, IJsonConversionConfig context)
        {
            // Both slots start as default, so a missing or unparsed part ends up as null in the
            // returned list.
            ValueOption widthOption = default, heightOption = default;
            var retList = new List<ValueOption>();
            var s = JsonElementReader.GetStringValue(elem);
            // Empty input returns an empty list, not two null slots.
            if (HashHelper._isNullOrEmptyString(s))
            {
                return retList;
            }
            var parts = StringUtil.split(s, "|");
            if (parts.Count >= 1)
            {
                heightOption = ValueOptionFactory._parseStringPercentageValueOption(ArrayExtensions.Get(parts, 0));
                if (heightOption != null && heightOption.Type == AdbType.number)
                {
                    // Only a numeric result is bounded: below the first embedded bound it is
                    // raised to that bound, otherwise above the second it is lowered to that one.
                    // A null or non-numeric result is left unchanged.
                    if (heightOption.value < EmbeddedArrays.GetDouble(25))
                    {
                        heightOption.value = EmbeddedArrays.GetDouble(25);
                    }
                    else if (heightOption.value > EmbeddedArrays.GetDouble(1))
                    {
                        heightOption.value = EmbeddedArrays.GetDouble(1);
                    }
                }
            }
            if (parts.Count >= 2)
            {
                // The second part is parsed as a pixel value, not as a percentage.
                widthOption = ValueOptionFactory._parseStringPixelValueOption(ArrayExtensions.Get(parts, 1));
            }

            // Both slots are appended even when only one part was given, so a one-part string
            // yields the first value followed by null.
            ArrayExtensions.Append(retList, new ValueOption[]
                             {
                             heightOption,
                             widthOption
                             });

            return retList;
        }

        /// <summary>
        /// Returns Json schema
        /// </summary>
        /// <returns>Json schema</returns>
        protected override JsonSchemaDescription CreateSchemaDescription()
        {
            return new StringSchema("<percentage value> | <first_percentage + '|' + second_percentage(percentage value between 0 and 1)>");
        }
    }
}
