/*
 * Reads one palette entry from JSON, written either as a palette item or as a bare color, and
 * produces a PaletteColor backed by PaletteOptions. _canConvert and _fromJson both look for a type
 * property and try it against PaletteItemType and ColorOptionType. They pick a branch from which
 * enums parse and which extra properties are present. _canConvert then delegates to
 * _canConvertFillStyleOption or _canConvertColorOption, while _fromJson fills from the element or
 * hands color parsing to _deserializeColor. String colors go to CssColorConverter and object
 * colors to ColorOptionConverter.
 */
using System.Collections.Generic;
using System.Text.Json;

using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PaletteItemConverter : JsonConverterBase<PaletteColor>
    {
        public PaletteItemConverter (bool isOption) : base(isOption)
        {
        }

        /// <summary>
        /// Returns early, before any property is examined, when the base check fails or when a
        /// strict mode is set and equals a table-derived flag; a null strict mode skips that
        /// short-circuit.
        /// </summary>
        public override bool _canConvert (JsonElement element, IJsonConversionConfig options)
        {
            if (!base._canConvert(element, options))
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }
            bool? strictMode = options._strictMode;
            if (strictMode.HasValue)
            {
                strictMode = options._strictMode;
                bool lenient = EmbeddedArrays.GetInt(0) != 0;
                if (strictMode == lenient)
                {
                    return EmbeddedArrays.GetInt(1) != 0;
                }
            }
            // Only a present, non-null type property selects a branch by enum; without one, the
            // element is checked as a fill-style option.
            if (JsonElementReader.HasProperty(element, ResourceStrings.LookupString("", 61444))
                && !JsonElementReader.IsNullElement(new JsonElement?(JsonElementReader.GetProperty(element, ResourceStrings.LookupString("", 61444)))))
            {
                JsonElement typeElement = JsonElementReader.GetProperty(element, ResourceStrings.LookupString("", 61444));
                // The same element is parsed against both enums, so a value may match one, both or
                // neither. For example, a value that parses only as ColorOptionType skips the
                // palette branch and is validated as a color.
                int? paletteItemType = EnumHelper._toEnumValueOrNull(JsonElementReader.GetProperty(element, ResourceStrings.LookupString("", 61444)), typeof (PaletteItemType));
                int? colorOptionType = EnumHelper._toEnumValueOrNull(typeElement, typeof (ColorOptionType));
                if (paletteItemType.HasValue)
                {
                    // For a palette item type, either of these two properties sends the element to
                    // the fill-style check ahead of any color interpretation.
                    if (JsonElementReader.HasProperty(element, ResourceStrings.LookupString("", 61011))
                        || JsonElementReader.HasProperty(element, ResourceStrings.LookupString("", 62626)))
                    {
                        return _canConvertFillStyleOption(element, options);
                    }
                    if (colorOptionType.HasValue)
                    {
                        return _canConvertColorOption(element, options);
                    }
                    // A palette item type with neither fill-style properties nor a color meaning
                    // ends here with the flag from table entry 1, with no further checks.
                    return EmbeddedArrays.GetInt(1) != 0;
                }
                if (colorOptionType.HasValue)
                {
                    return _canConvertColorOption(element, options);
                }
                // A type value matching neither enum is reported against the type element itself,
                // not the whole entry.
                ReportConversionError((object)typeElement, options, (ErrorCode)EmbeddedArrays.GetInt(16));
                return EmbeddedArrays.GetInt(0) != 0;
            }
            return _canConvertFillStyleOption(element, options);
        }

        /// <summary>
        /// An object under key 63620 is reported as an error, and a value under key 57839 must pass
        /// _canConvertColorOption; an absent key skips its check.
        /// </summary>
        private bool _canConvertFillStyleOption (JsonElement element, IJsonConversionConfig options)
        {
            if (JsonElementReader.HasProperty(element, ResourceStrings.LookupString("", 63620)))
            {
                JsonElement paletteElement = JsonElementReader.GetProperty(element, ResourceStrings.LookupString("", 63620));
                if (JsonElementReader.IsObject(paletteElement))
                {
                    ReportConversionError((object)paletteElement, options, (ErrorCode)EmbeddedArrays.GetInt(16));
                    return EmbeddedArrays.GetInt(0) != 0;
                }
            }
            if (JsonElementReader.HasProperty(element, ResourceStrings.LookupString("", 57839)))
            {
                if (!_canConvertColorOption(JsonElementReader.GetProperty(element, ResourceStrings.LookupString("", 57839)), options))
                {
                    return EmbeddedArrays.GetInt(0) != 0;
                }
            }
            return EmbeddedArrays.GetInt(1) != 0;
        }

        /// <summary>
        /// A JSON null color is answered without a converter. Strings go to CssColorConverter and
        /// objects to ColorOptionConverter, each built fresh with defaultStrictMode, and any other
        /// kind, such as a number or array, is reported.
        /// </summary>
        private bool _canConvertColorOption (JsonElement element, IJsonConversionConfig options)
        {
            if (JsonElementReader.IsNullElement(new JsonElement?(element)))
            {
                return EmbeddedArrays.GetInt(1) != 0;
            }
            if (JsonElementReader.IsString(element))
            {
                return new CssColorConverter(defaultStrictMode)._canConvert(element, options);
            }
            if (JsonElementReader.IsObject(element))
            {
                return new ColorOptionConverter(defaultStrictMode)._canConvert(element, options);
            }
            ReportConversionError((object)element, options, (ErrorCode)EmbeddedArrays.GetInt(16));
            return EmbeddedArrays.GetInt(0) != 0;
        }

        /// <summary>
        /// Mirrors the dispatch of _canConvertColorOption but returns null for other kinds instead
        /// of reporting; the callers below then leave the color unset.
        /// </summary>
        private IColorOption _deserializeColor (JsonElement element, IJsonConversionConfig options)
        {
            if (JsonElementReader.IsString(element))
            {
                return new CssColorConverter(defaultStrictMode)._fromJson(element, options);
            }
            if (JsonElementReader.IsObject(element))
            {
                return new ColorOptionConverter(defaultStrictMode)._fromJson(element, options);
            }
            return null;
        }

        /// <summary>
        /// Ways the result is built: a palette type with fill-style properties is filled by
        /// ApplyOptions; a color-typed entry takes its color from the element; a palette type with
        /// neither gets a default PaletteOptions; a type matching neither enum yields null. Untyped
        /// entries are handled after the type branch.
        /// </summary>
        public override PaletteColor _fromJson (JsonElement element, IJsonConversionConfig options)
        {
            if (JsonElementReader.HasProperty(element, ResourceStrings.LookupString("", 57933))
                && !JsonElementReader.IsNullElement(new JsonElement?(JsonElementReader.GetProperty(element, ResourceStrings.LookupString("", 57933)))))
            {
                JsonElement typeElement = JsonElementReader.GetProperty(element, ResourceStrings.LookupString("", 57933));
                int? paletteItemType = EnumHelper._toEnumValueOrNull(typeElement, typeof (PaletteItemType));
                int? colorOptionType = EnumHelper._toEnumValueOrNull(typeElement, typeof (ColorOptionType));
                if (paletteItemType.HasValue)
                {
                    if (JsonElementReader.HasProperty(element, ResourceStrings.LookupString("", 61540))
                        || JsonElementReader.HasProperty(element, ResourceStrings.LookupString("", 62957)))
                    {
                        PaletteColor value = new PaletteOptions(default(JsonElement?), options._strictMode);
                        JsonHelper.ApplyOptions(value, new JsonElement?(element), options);
                        // After ApplyOptions, the type read from JSON is compared with a table
                        // entry; if it matches and key 61540 is absent, the type is replaced by
                        // another table entry.
                        if ((int)value.type == EmbeddedArrays.GetInt(1))
                        {
                            if (!JsonElementReader.HasProperty(element, ResourceStrings.LookupString("", 61540)))
                            {
                                value.type = (PaletteItemType)EmbeddedArrays.GetInt(0);
                            }
                        }
                        return value;
                    }
                    if (colorOptionType.HasValue)
                    {
                        PaletteOptions paletteValue = new PaletteOptions(default(JsonElement?), options._strictMode);
                        paletteValue.type = (PaletteItemType)EmbeddedArrays.GetInt(0);
                        // The entry object itself, not a sub-property, is passed as the color, so
                        // its own members are read by ColorOptionConverter; a null result leaves
                        // the color at its default.
                        IColorOption color = _deserializeColor(element, options);
                        if (color != null)
                        {
                            paletteValue.color = color;
                        }
                        return paletteValue;
                    }
                    // The element's other members are not applied to this fresh PaletteOptions.
                    return new PaletteOptions(default(JsonElement?), options._strictMode);
                }
                if (colorOptionType.HasValue)
                {
                    PaletteOptions colorValue = new PaletteOptions(default(JsonElement?), options._strictMode);
                    colorValue.type = (PaletteItemType)EmbeddedArrays.GetInt(0);
                    IColorOption color = _deserializeColor(element, options);
                    if (color != null)
                    {
                        colorValue.color = color;
                    }
                    return colorValue;
                }
                return null;
            }
            if (!JsonElementReader.HasProperty(element, ResourceStrings.LookupString("", 61540))
                && !JsonElementReader.HasProperty(element, ResourceStrings.LookupString("", 62957)))
            {
                // With no type and no fill-style properties, the element goes to the
                // PaletteOptions constructor instead of through ApplyOptions.
                return new PaletteOptions(new JsonElement?(element), options._strictMode);
            }
            PaletteColor result = new PaletteOptions(default(JsonElement?), options._strictMode);
            JsonHelper.ApplyOptions(result, new JsonElement?(element), options);
            // The presence of key 61540 alone sets the type, overriding whatever ApplyOptions
            // read.
            if (JsonElementReader.HasProperty(element, ResourceStrings.LookupString("", 61540)))
            {
                result.type = (PaletteItemType)EmbeddedArrays.GetInt(1);
            }
            return result;
        }

        /// <summary>
        /// The schema is an anyOf of ColorOptionConverter's schema and a reference schema named by
        /// a resource lookup, so either form validates.
        /// </summary>
        protected override JsonSchemaDescription BuildSchemaDescription ()
        {
            List<JsonSchemaDescription> schemas = new List<JsonSchemaDescription>();
            JsonSchemaDescription[] colorSchemas = new JsonSchemaDescription[EmbeddedArrays.GetInt(1)];
            colorSchemas[EmbeddedArrays.GetInt(0)] = new ColorOptionConverter(defaultStrictMode)._getJsonSchemaDescription();
            ArrayExtensions.Append(schemas, colorSchemas);
            JsonSchemaDescription[] referenceSchemas = new JsonSchemaDescription[EmbeddedArrays.GetInt(1)];
            referenceSchemas[EmbeddedArrays.GetInt(0)] = new ReferenceSchema(ResourceStrings.LookupString("", 63011));
            ArrayExtensions.Append(schemas, referenceSchemas);
            return new AnyOfSchema(schemas);
        }
    }
}
