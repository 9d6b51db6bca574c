/*
 * Reads a palette setting from JSON as a list of palette colors, given either a Palette enum name
 * or a single color string. _canConvert and _fromJson try the same order, enum first and color
 * string second, so a value that fits both is treated as the enum. For an enum, each CSS color
 * string of the named palette becomes an entry through CssColorFactory, which carries the
 * conversion context into the mapping callback.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Provides IJsonConvertor-related methods.
    /// </summary>
    internal class PaletteItemListConverter : PatternConverter<List<PaletteColor>>
    {
        /// <summary>
        /// Create an instance of PaletteItemListConverter.
        /// </summary>
        public PaletteItemListConverter(bool jsonSchemaMode, string name = null, bool canOmit = false) : base(jsonSchemaMode, name, canOmit) { }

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

            {
                var strictMode = context._strictMode;
                // Outside strict mode, anything that passes the base check is accepted and its
                // content is never examined.
                if (strictMode == false)
                {
                    return true;
                }
            }

            //as palette enum
            var enumValue = EnumHelper._toEnumValueOrNull(elem, typeof(Palette));
            // A recognised Palette enum value is accepted before any color parsing is tried.
            if (enumValue != null)
            {
                return true;
            }

            //as string
            {
                var s = JsonElementReader.GetStringValue(elem);
                if (s == "")
                {
                    return true;
                }

                if (ColorOptionParser._toColorOptionFromString(s, context) != null)
                {
                    return true;
                }

                // The value is neither an enum name nor a readable color, so the error is recorded
                // in context and the value is rejected.
                ReportConversionError(
                    elem,
                    context,
                    ErrorCode.INVALID_OPTION_VALUE
                    );

                return false;
            }
        }

        /// <summary>
        /// Converts the Json to an object.
        /// </summary>
        /// <returns>The converted value.</returns>
        public override List<PaletteColor> _fromJson(JsonElement elem, IJsonConversionConfig context)
        {
            int? epg = null;
            // The factory holds the context so that the method group passed to Map can build
            // entries with the right strict mode.
            var factory = new CssColorFactory();
            factory.Context = context;

            //as palette enum
            epg = EnumHelper._toEnumValueOrNull(elem, typeof(Palette));
            if (epg != null)
            {
                // The enum value is turned back into its string name to look up the palette, and
                // Map turns each CSS string into one entry, so a palette of N colors gives N
                // entries.
                return ArrayExtensions.Map<PaletteColor, string>(ChartPalettes.getPaletteColors(EnumHelper._toEnumStringFromEnumValue(epg.Value, typeof(Palette))), factory.CreateCssColorOption);
            }

            //as string
            var s = JsonElementReader.GetStringValue(elem);
            if (s == "")
            {
                s = "";
            }

            var objColor = ColorOptionParser._toColorOptionFromString(s, factory.Context);
            if ((objColor) is null)
            {
                // An unreadable string gives an empty list rather than null, unlike
                // PaletteItemConverter2, which returns null.
                return new List<PaletteColor>();
            }

            // A color string produces a list holding exactly one color-type entry.
            return new List<PaletteColor>
            {
                  new PaletteOptions(default(System.Nullable<System.Text.Json.JsonElement>), factory.Context._strictMode)
                  {
                      type = PaletteItemType.color,
                      color = objColor,
                  },
            };
        }

        /// <summary>
        /// Returns Json schema.
        /// </summary>
        /// <returns>Json schema</returns>
        protected override JsonSchemaDescription CreateSchemaDescription()
        {
            var schemas = new List<JsonSchemaDescription>();

            ArrayExtensions.Append(schemas, new JsonSchemaDescription[]
            {
                  //as string
                  new CssColorConverter(defaultStrictMode)._getJsonSchemaDescription()
                  //as palette enum
                  , new StringEnumSchema(EnumHelper._getEnumStringValues(typeof(Palette)))
            });

            // The schema allows either form: a CSS color string or one of the Palette enum names.
            return new AnyOfSchema(schemas);
        }

        /// <summary>
        /// Needed because Map's string-to-color callback has no way to receive the conversion
        /// context.
        /// </summary>
        private sealed class CssColorFactory
        {
            public IJsonConversionConfig Context;

            internal PaletteColor CreateCssColorOption(string b)
            {
                var paletteItemOptions = new PaletteOptions(default(System.Nullable<System.Text.Json.JsonElement>), Context._strictMode);

                paletteItemOptions.type = PaletteItemType.color;
                // Palette strings are built directly as CSS colors and skip the ColorOptionParser
                // path used for user input.
                IColorFill color = CssColorOptionFactory._buildCssColorOptionFromCss(b);
                paletteItemOptions.color = color;

                return paletteItemOptions;
            }
        }
    }
}
