/*
 * Validates legend symbol JSON and converts it into a SymbolOption, returned as AcjOptions.
 * _canConvert runs the base checks and, only in strict mode, checks the symbol-type, data and
 * shape properties, reporting InvalidValueError on the first bad value. _fromJson builds the
 * result. _fromJsonNode reads the shape either from a dedicated property or from the source object
 * itself, and the symbol type decides whether PointConverter attaches point data.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AcjConverter : JsonConverterBase<AcjOptions>
    {
        /// <summary>
        /// Read once at type initialization; this is the code attached to every conversion error
        /// the class reports.
        /// </summary>
        private static readonly ErrorCode InvalidValueError = (ErrorCode)EmbeddedArrays.GetInt(16);
        /// <summary>
        /// _fromJsonNodeWithParentNode sets ShapeSymbolType on shape-only symbols and
        /// DataSymbolType on symbols that also carry point data.
        /// </summary>
        private static readonly SymbolItemType ShapeSymbolType = (SymbolItemType)EmbeddedArrays.GetInt(0);
        private static readonly SymbolItemType DataSymbolType = (SymbolItemType)EmbeddedArrays.GetInt(1);

        public AcjConverter(bool useExpressionConverter) : base(useExpressionConverter)
        {
        }

        public override bool _canConvert(JsonElement sourceObject, IJsonConversionConfig context)
        {
            if (!base._canConvert(sourceObject, context))
            {
                return false;
            }
            // Outside strict mode the symbol-specific checks below are skipped entirely.
            if (!IsStrictMode(context))
            {
                return true;
            }

            // A present, non-null value must convert to SymbolItemType. An explicit JSON null is
            // accepted, and an unknown value is reported and rejected.
            if (JsonElementReader.HasProperty(sourceObject, ResourceStrings.LookupString("", 60774)))
            {
                var typeJson = JsonElementReader.GetProperty(sourceObject, ResourceStrings.LookupString("", 60774));
                if (!JsonElementReader.IsNullElement(typeJson))
                {
                    var typeValue = EnumHelper._toEnumValueOrNull(typeJson,
                        typeof(SymbolItemType));
                    if (typeValue == null)
                    {
                        ReportConversionError(typeJson, context, InvalidValueError);
                        return false;
                    }
                }

            }
            // This property may hold a scalar or null, but not an object or array.
            if (JsonElementReader.HasProperty(sourceObject, ResourceStrings.LookupString("", 63622)))
            {
                var dataJson = JsonElementReader.GetProperty(sourceObject, ResourceStrings.LookupString("", 63622));
                if (JsonElementReader.IsObject(dataJson) || JsonElementReader.IsArray(dataJson))
                {
                    ReportConversionError(dataJson, context, InvalidValueError);
                    return false;
                }
            }
            // A null or string shape is accepted at once, which also skips the check on the source
            // object further down. An object shape is checked for string name and content, and
            // numbers, booleans and arrays are rejected.
            if (JsonElementReader.HasProperty(sourceObject, ResourceStrings.LookupString("", 62542)))
            {
                var shapeJson = JsonElementReader.GetProperty(sourceObject, ResourceStrings.LookupString("", 62542));
                if (JsonElementReader.IsNullElement(shapeJson) || JsonElementReader.IsString(shapeJson))
                {
                    return true;
                }
                if (JsonElementReader.IsObject(shapeJson))
                {
                    return _canConvertTypeObject(shapeJson, context);
                }
                else
                {
                    ReportConversionError(shapeJson, context, InvalidValueError);
                    return false;
                }
            }

            // With no shape property, a source that has this property is itself validated as a
            // name/content object.
            if (JsonElementReader.HasProperty(sourceObject, ResourceStrings.LookupString("", 61186)))
            {
                return _canConvertTypeObject(sourceObject, context);
            }
            return true;
        }

        /// <summary>
        /// Each of the two optional properties, when present and not null, must be a JSON string;
        /// otherwise InvalidValueError is reported and false returned. Other properties are
        /// ignored.
        /// </summary>
        private bool _canConvertTypeObject(JsonElement sourceObject, IJsonConversionConfig context)
        {
            JsonElement? nameJson = JsonElementReader.HasProperty(sourceObject, ResourceStrings.LookupString("", 57662)) ? JsonElementReader.GetProperty(sourceObject, ResourceStrings.LookupString("", 57662)) : default(JsonElement?);
            if (!JsonElementReader.IsNullElement(nameJson))
            {
                if (!JsonElementReader.IsString(nameJson.Value))
                {
                    ReportConversionError(nameJson, context, InvalidValueError);
                    return false;
                }
            }
            JsonElement? contentJson = JsonElementReader.HasProperty(sourceObject, ResourceStrings.LookupString("", 58531)) ? JsonElementReader.GetProperty(sourceObject, ResourceStrings.LookupString("", 58531)) : default(JsonElement?);
            if (!JsonElementReader.IsNullElement(contentJson))
            {
                if (!JsonElementReader.IsString(contentJson.Value))
                {
                    ReportConversionError(contentJson, context, InvalidValueError);
                    return false;
                }
            }

            return true;

        }

        /// <summary>
        /// The result may be null when no shape can be built.
        /// </summary>
        public override AcjOptions _fromJson(JsonElement sourceObject, IJsonConversionConfig context)
        {
            return _fromJsonNodeWithParentNode(sourceObject, context);
        }

        /// <summary>
        /// The schema is a reference to a named definition rather than an inline description.
        /// </summary>
        protected override JsonSchemaDescription BuildSchemaDescription() => new ReferenceSchema(ResourceStrings.LookupString("", 62414));

        /// <summary>
        /// The shape always comes from _fromJsonNode. The result is null whenever that returns null
        /// or neither shape-bearing property exists.
        /// </summary>
        private AcjOptions _fromJsonNodeWithParentNode(JsonElement sourceObject, IJsonConversionConfig context)
        {
            AcjOptions sourceConverted = null;
            // Stays null when the symbol-type property is absent or its value does not convert to
            // SymbolItemType.
            int? typeValue = null;


            if (JsonElementReader.HasProperty(sourceObject, ResourceStrings.LookupString("", 60835)))
            {
                typeValue = EnumHelper._toEnumValueOrNull(JsonElementReader.GetProperty(sourceObject, ResourceStrings.LookupString("", 60835)),
                    typeof(SymbolItemType));
            }

            if (JsonElementReader.HasProperty(sourceObject, ResourceStrings.LookupString("", 61960)))
            {
                var shapeJson = _fromJsonNode(JsonElementReader.GetProperty(sourceObject, ResourceStrings.LookupString("", 61960)), context);
                // A null typeValue leaves symbolType null, and a lifted == against null is false,
                // so the first branch needs an explicit shape type.
                SymbolItemType? symbolType = typeValue.HasValue
                    ? EnumHelper._enumValueToEnum<SymbolItemType>(typeValue.Value, typeof(SymbolItemType))
                    : default(SymbolItemType?);
                // An explicit shape type gives a shape-only symbol, and a data property with no
                // type or the data type gives a data symbol. Anything else falls back to
                // shape-only, such as the data type without a data property. For example, no type
                // plus a data property takes the second branch, while no type and no data takes
                // the third.
                if (shapeJson != null && symbolType == ShapeSymbolType)
                {
                    sourceConverted = new SymbolOption(null, context._strictMode)
                    {
                        Data = null,
                        SymbolType = ShapeSymbolType,
                        shape = shapeJson
                    };
                }
                else if (shapeJson != null
                    && JsonElementReader.HasProperty(sourceObject, ResourceStrings.LookupString("", 59015))
                    && (!symbolType.HasValue || symbolType.Value == DataSymbolType))
                {
                    // The data property is parsed by a new PointConverter constructed with false,
                    // in the same conversion context.
                    sourceConverted = new SymbolOption(null, context._strictMode)
                    {
                        Data = new PointConverter(false)._fromJson(JsonElementReader.GetProperty(sourceObject, ResourceStrings.LookupString("", 59015)), context),
                        SymbolType = DataSymbolType,
                        shape = shapeJson
                    };
                }
                else if (shapeJson != null)
                {
                    sourceConverted = new SymbolOption(null, context._strictMode)
                    {
                        Data = null,
                        SymbolType = ShapeSymbolType,
                        shape = shapeJson
                    };
                }
            }
            else if (JsonElementReader.HasProperty(sourceObject, ResourceStrings.LookupString("", 58907)))
            {
                // Without a shape property, the source object itself is read as the shape and the
                // symbol-type property is ignored, so the result is always shape-only.
                var customTypeJson = _fromJsonNode(sourceObject, context);
                if (customTypeJson != null)
                {
                    sourceConverted = new SymbolOption(null, context._strictMode)
                    {
                        Data = null,
                        shape = customTypeJson,
                        SymbolType = ShapeSymbolType,
                    };
                }
            }
            return sourceConverted;
        }

        /// <summary>
        /// A string becomes the name with no content, and an object supplies the name and optional
        /// content. Null or any other JSON kind yields null, and invalid values give null here
        /// instead of reporting an error.
        /// </summary>
        private DataShape _fromJsonNode(JsonElement sourceObject, IJsonConversionConfig context)
        {
            if (JsonElementReader.IsNullElement(sourceObject))
                return null;

            if (JsonElementReader.IsString(sourceObject))
            {
                var nameJson = JsonElementReader.GetStringValue(sourceObject);
                return new NamedContentOption(null, context._strictMode)
                {
                    Name = nameJson,
                    content = null
                };
            }
            if (JsonElementReader.IsObject(sourceObject))
            {
                JsonElement? nameJson = JsonElementReader.HasProperty(sourceObject, ResourceStrings.LookupString("", 58449)) ? JsonElementReader.GetProperty(sourceObject, ResourceStrings.LookupString("", 58449)) : default(JsonElement?);
                JsonElement? contentJson = JsonElementReader.HasProperty(sourceObject, ResourceStrings.LookupString("", 57864)) ? JsonElementReader.GetProperty(sourceObject, ResourceStrings.LookupString("", 57864)) : default(JsonElement?);
                // A missing, null or non-string name makes the whole shape unusable.
                if (JsonElementReader.IsNullElement(nameJson) || !JsonElementReader.IsString(nameJson.Value))
                {
                    return null;
                }
                // Content is optional, but a non-string content discards the whole shape rather
                // than only the content.
                if (!JsonElementReader.IsNullElement(contentJson) && !JsonElementReader.IsString(contentJson.Value))
                {
                    return null;
                }
                if (JsonElementReader.IsNullElement(contentJson))
                {
                    return new NamedContentOption(null, context._strictMode)
                    {
                        Name = JsonElementReader.GetStringValue(nameJson.Value),
                        content = null
                    };
                }
                else
                {
                    var contentJsonValue = JsonElementReader.GetStringValue(contentJson.Value);
                    return new NamedContentOption(null, context._strictMode)
                    {
                        Name = JsonElementReader.GetStringValue(nameJson.Value),
                        content = contentJsonValue
                    };
                }

            }
            return null;
        }

    }
}
