/*
 * Turns CSS color strings from JSON into IColorOption values and describes the accepted forms as a
 * JSON schema. _canConvert accepts string elements only: the empty string passes without parsing,
 * and any other string must parse through ColorOptionParser or an error is reported. _fromJson
 * maps the empty string to "transparent" and parses the value. It records the source element on
 * the result, or throws when parsing fails.
 */
using GrapeCity.DataVisualization.Chart;
using System;
using System.Collections.Generic;
using System.Text.Json;
using System.Text.Json.Serialization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    #region AceStyleColor
    internal class CssColorConverter : JsonConverterBase2<IColorOption>, ISchemaDescribable
     {
        #region private variables

        /// <summary>
        /// Captures three integer channels of one to three digits, allowing whitespace around each;
        /// for example "rgb(255, 0, 10)" gives groups 255, 0 and 10.
        /// </summary>
        public const string _rgbPattern = "^\\s*rgb\\(\\s*(\\d{1,3})\\s*,\\s*(\\d{1,3})\\s*,\\s*(\\d{1,3})\\s*\\)\\s*$";

        /// <summary>
        /// The alpha group takes 0, 0.x, 1, 1.0 or a bare fraction such as ".5".
        /// </summary>
        public const string _rgbaPattern = "^\\s*rgba\\(\\s*(\\d{1,3})\\s*,\\s*(\\d{1,3})\\s*,\\s*(\\d{1,3})\\s*,\\s*(0(\\.\\d+)?|1(\\.0)?|\\.\\d+)\\s*\\)\\s*$";

        public const string _hslPattern = "^\\s*hsl\\(\\s*(\\d{1,3})\\s*,\\s*(\\d{1,3})%\\s*,\\s*(\\d{1,3})%\\s*\\)\\s*$";

        /// <summary>
        /// Unlike rgba, the alpha here also accepts 1 followed by several zeros, or the literal
        /// "100%".
        /// </summary>
        public const string _hslaPattern = "^\\s*hsla\\(\\s*(\\d{1,3})\\s*,\\s*(\\d{1,3})%\\s*,\\s*(\\d{1,3})%\\s*,\\s*(0(\\.\\d+)?|1(\\.0+)?|100%)\\s*\\)\\s*$";

        /// <summary>
        /// Three or six digits may be followed by an optional two-digit group, so 3, 5, 6 or 8
        /// digits match; "#fff80" splits into "fff" and "80".
        /// </summary>
        public const string _hexPattern = "^\\s*#([0-9a-fA-F]{3}|[0-9a-fA-F]{6})([0-9a-fA-F]{2})?\\s*$";

        #endregion

        #region public methods
        public CssColorConverter(bool strict) : base(strict)
        {
        }

         public override bool _canConvert(JsonElement input, IJsonConversionConfig ctx)
        {
            if (input.ValueKind==JsonValueKind.String)
            {
                var value = JsonElementReader.GetStringValue(input);
                // Accepted without parsing because _fromJson replaces an empty string with
                // "transparent".
                if (value== "")
                    return true;
                if(ColorOptionParser._toColorOptionFromString(value,ctx)==null)
                {
                    // Only unparsable strings report an error; non-string elements return false
                    // silently.
                    ReportConversionError(input, ctx, ErrorCode.ERR_OPTION_MISSING);
                     return false;
                }
                return true;
            }
            return false;
        }

         public override IColorOption _fromJson(JsonElement input, IJsonConversionConfig ctx)
        {
            
            string str = JsonElementReader.GetStringValue(input);
            if (str =="")
            {
                str = "transparent";
            }
            
            var result = ColorOptionParser._toColorOptionFromString(str, ctx);
            if (result != null)
            {
                ((OptionBase)result)._setOption(input);
                return result;
            }            
            // Reached when the string does not parse, which _canConvert would have rejected.
            throw new ChartException2(ErrorCode.ERR_UNSUPPORTED_SCHEMA_VERSION, input);
        }
        #endregion


        #region public methods
        public JsonSchemaDescription _getJsonSchemaDescription()
        {
            List<JsonSchemaDescription> schemas = new List<JsonSchemaDescription>();
            var namedColors =
                NamedColorTable._namedNativeColor._getColorNames();

            // Puts these three values at the front of the named-color list used by the enum
            // schema.
            ArrayExtensions.unshift(namedColors, "transparent","hsl(0, 0%, 0%)","rgb(0, 0, 0)");
            ArrayExtensions.Append(schemas, new StringSchema("hsla(0, 0%, 0%, 0)"));
            ArrayExtensions.Append(schemas, new StringSchema("hsl(0, 0%, 100%)"));
            ArrayExtensions.Append(schemas, new StringSchema("rgba(0, 0, 0, 0)"));
            ArrayExtensions.Append(schemas, new StringSchema("#000"));
            ArrayExtensions.Append(schemas, new StringSchema("rgb(0, 0, 0)"));
            ArrayExtensions.Append(schemas, new StringEnumSchema(namedColors));
            ArrayExtensions.Append(schemas, new StringSchema("hsla(0, 0%, 0%, 1)"));
            ArrayExtensions.Append(schemas, new StringSchema("hsla(0, 0%, 0%, 0.5)"));
            // The schemas are offered as alternatives, in the order they were appended.
            return new AnyOfSchema(schemas);
        }
        #endregion
    }
    #endregion
}
