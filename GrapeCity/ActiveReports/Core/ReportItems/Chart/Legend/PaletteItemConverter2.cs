/*
 * Reads one JSON string as a single palette color entry. _canConvert runs the base check, then in
 * strict mode accepts only an empty string or text the color parser can read, and reports
 * INVALID_OPTION_VALUE for anything else. _fromJson parses the same string and wraps the color in
 * a color-type PaletteOptions. The schema is borrowed from CssColorConverter.
 */
using System.Text.Json;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Provides IJsonConvertor-related methods.
    /// </summary>
    internal class PaletteItemConverter2 : JsonConverterBase2<PaletteColor>, ISchemaDescribable
    {
        /// <summary>
        /// Creates an instance of PaletteItemConverter2.
        /// </summary>
        public PaletteItemConverter2(bool jsonSchemaMode) : base(jsonSchemaMode) { }

        /// <summary>
        /// Whether this reader can convert the Json.
        /// </summary>
        /// <returns>Whether this reader can convert the Json.</returns>
        public override bool _canConvert(JsonElement elem, IJsonConversionConfig context)
        {
            if (base._canConvert(elem, context) == false)
            {
                return false;
            }
            // Outside strict mode, any element that passed the base check is accepted without
            // parsing, so an unreadable color shows up only as null from _fromJson.
            if (!IsStrictMode(context))
            {
                return true;
            }

            var s = JsonElementReader.GetStringValue(elem);
            // In strict mode an empty string is accepted without calling the color parser.
            if (s == "")
            {
                return true;
            }

            if (ColorOptionParser._toColorOptionFromString(s, context) != null)
            {
                return true;
            }

            // Reaching this point means strict mode and a non-empty string the parser rejected, so
            // the error is recorded against elem in context.
            ReportConversionError(
                elem,
                context,
                ErrorCode.INVALID_OPTION_VALUE
                );

            return false;
        }

        /// <summary>
        /// Converts the Json to an object.
        /// </summary>
        /// <returns>The converted value.</returns>
        public override PaletteColor _fromJson(JsonElement elem, IJsonConversionConfig context)
        {
            var s = JsonElementReader.GetStringValue(elem);
            if (s == "")
            {
                s = "";
            }

            var objColor = ColorOptionParser._toColorOptionFromString(s, context);
            // Unreadable text yields null rather than an entry, so the caller receives no palette
            // color.
            if ((objColor) is null)
            {
                return null;
            }

            // The new entry takes its strict mode from context, not from this converter's schema
            // mode.
            return new PaletteOptions(default(System.Nullable<System.Text.Json.JsonElement>), context._strictMode)
            {
                type = PaletteItemType.color,
                color = objColor,
            };
        }

        /// <summary>
        /// Returns JSON schema.
        /// </summary>
        /// <returns>JSON schema</returns>
        public JsonSchemaDescription _getJsonSchemaDescription()
        {
            return new CssColorConverter(defaultStrictMode)._getJsonSchemaDescription();
        }
    }
}
