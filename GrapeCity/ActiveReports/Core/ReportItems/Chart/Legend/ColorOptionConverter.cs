/*
 * Reads a color option from JSON and describes its accepted schema. _canConvert first defers to
 * the base check, then rejects input whose discriminating property does not map to a
 * ColorOptionType, reporting a conversion error. _fromJson builds the option with
 * ColorOptionParser and returns null instead of an option that carries no usable color.
 * BuildSchemaDescription accepts any of four referenced schemas.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ColorOptionConverter : JsonConverterBase<IColorOption>
    {
        public ColorOptionConverter(bool strictMode)
            : base(strictMode)
        { }

        public override bool _canConvert(JsonElement json, IJsonConversionConfig errorProvider)
        {
            // If the base converter already rejects the element, no further checks run and false
            // is returned.
            if (!base._canConvert(json, errorProvider))
                return false;
            // When the property is present, a JSON null is accepted, and so is any value
            // EnumHelper maps to a ColorOptionType. Any other value, such as a string naming no
            // member, is reported through ReportConversionError and rejects the input. When the
            // property is absent, the input passes.
            if (JsonElementReader.HasProperty(json, ResourceStrings.LookupString("", 63712)))
            {
                JsonElement typeElement = JsonElementReader.GetProperty(json, ResourceStrings.LookupString("", 63712));
                if (JsonElementReader.IsNullElement(typeElement))
                    return true;
                if (!EnumHelper._toEnumValueOrNull(typeElement, typeof(ColorOptionType)).HasValue)
                {
                    ReportConversionError(typeElement, errorProvider, (ErrorCode)EmbeddedArrays.GetInt(16));
                    return false;
                }
                return true;
            }
            return true;
        }

        public override IColorOption _fromJson(JsonElement json, IJsonConversionConfig errorProvider)
        {
            if (JsonElementReader.HasProperties(json))
                return null;
            // A present but null value of this property yields null rather than a parsed option.
            if (JsonElementReader.HasProperty(json, ResourceStrings.LookupString("", 61088)))
            {
                if (JsonElementReader.IsNullElement(JsonElementReader.GetProperty(json, ResourceStrings.LookupString("", 61088))))
                    return null;
            }
            // The parsed option is then screened by ColorType. A single color whose color is null
            // becomes null, and so does a linear or radial gradient whose colorStops list is null
            // or empty. Every other result, including other color types, is returned unchanged.
            // For example, a linear gradient with zero stops gives null.
            IColorOption result = ColorOptionParser._toColorOptionFromObject(json, errorProvider);
            if (result != null)
            {
                if (result.ColorType == ColorOptionType.SingleColor)
                {
                    if (((IColorFill)result).color == null)
                        return null;
                    return result;
                }

                if (result.ColorType == ColorOptionType.LinearGradient)
                {
                    List<IGradientStop2> colorStops = (result as LinearGradientOption).colorStops;
                    if (colorStops == null || colorStops.Count <= 0)
                        return null;
                    return result;
                }

                if (result.ColorType == ColorOptionType.RadialGradient)
                {
                    List<IGradientStop2> colorStops = (result as RadialGradientOption).colorStops;
                    if (colorStops == null || colorStops.Count <= 0)
                        return null;
                    return result;
                }
                return result;
            }
            return null;
        }

        /// <summary>
        /// The four references are combined with AnyOf, so a value conforms when it matches at
        /// least one of them.
        /// </summary>
        protected override JsonSchemaDescription BuildSchemaDescription()
        {
            List<JsonSchemaDescription> __schemas = new List<JsonSchemaDescription>();
            ArrayExtensions.Append(__schemas, new JsonSchemaDescription[]
            {
                new ReferenceSchema("0xe048c3ca0a70fd23fdc79539759b29a8"),
                new ReferenceSchema("0xc8babbdc94572675450da839025433c5"),
                new ReferenceSchema("0x17345322b3ac814cce11ede578b0308f"),
                new ReferenceSchema("0x8aba0158c466e3e57e899f7b4562af5a"),
            });
            return new AnyOfSchema(__schemas);
        }
    }
}
