/*
 * Describes the fields of chart data and reads their values. DataSchemaBuilder scans plain data
 * objects and infers one field class per property from the values it sees, and DataSchema holds
 * those fields by name. DataFieldHelper and the two PathAccessor subclasses turn a record's
 * property into a ChartValue, parsing text into dates when the field is a date field. Fields
 * compare by data type and name, while schemas compare by reference.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataFieldHelper
    {
        /// <summary>
        /// Follows IOriginalFieldSteps links recursively until it reaches a field that is not one,
        /// so a chain of wrapped fields resolves to the innermost field. A plain field comes back
        /// unchanged.
        /// </summary>
        public static IDataField _getDataField(IDataField field)
        {
            if (field is IOriginalFieldSteps)
            {
                return _getDataField((field as IOriginalFieldSteps).originalField());
            }

            return field;
        }

        /// <summary>
        /// Reads the value for the field's name from a record, always through the unwrapped field.
        /// Null data gives null. An array gives the first element whose property converts to a
        /// non-null ChartValue. A value that NumberUtil.TypeOf reports as "object" is read
        /// directly. Anything else, such as a bare number, gives null.
        /// </summary>
        public static ChartValue _toValue(IDataField field, object? data)
        {
            field = DataFieldHelper._getDataField(field);
            ChartValue? value = null;

            if (data == null)
            {
                value = null;
            }
            else
            {
                if (ArrayTypeChecks.isArray(data))
                {
                    foreach (object item in ConvertHelper.asArray<object>(data))
                    {
                        ChartValue? itemValue = DataValueAccessor._dataValue(item, field._name);
                        if (itemValue != null)
                        {
                            value = itemValue;
                            // Stops at the first hit, so later elements are ignored. For example,
                            // with field a, the records [{a:null},{a:5},{a:7}] yield 5, because
                            // null wraps to null and is skipped.
                            break;
                        }
                    }
                }
                else
                {
                    if (NumberUtil.TypeOf(data) == "object")
                    {
                        value = DataValueAccessor._dataValue(data, field._name);
                    }
                }
            }

            // For date fields, a value that ValueConverter2.IsEmptyType flags is turned into text
            // and run through the field's parser. A successful parse returns a date value instead.
            // A failed parse falls through and returns the original value.
            if (field is IDateDataField)
            {
                IDateDataField dateField = field as IDateDataField;

                if (ValueConverter2.IsEmptyType(value))
                {
                    ScriptDate? date = dateField._dateParser()._parseDate(DataValueConverter._toString(value));

                    if (date != null)
                    {
                        return DataValueConverter._fromDateOrNull(date);
                    }
                }
            }

            return value;
        }
    }

    /// <summary>
    /// Shared base for the concrete field kinds; each subclass only fixes the DataType it passes
    /// here. Name, type and data source never change after construction, because the setters are
    /// private and dataType is readonly.
    /// </summary>
    internal abstract class DataFieldBase : IDataField, IEqualityChecker<IDataField>
    {
        private readonly DataType dataType;
        private string name;
        private string dataSource;

        public DataFieldBase(string name, DataType type, string dataSource)
        {
            _name = name;
            dataType = type;
            _dataSource = dataSource;
        }

        public string _name
        {
            get
            {
                return name;
            }
            private set
            {
                name = value;
            }
        }

        public string _dataSource
        {
            get
            {
                return dataSource;
            }
            private set
            {
                dataSource = value;
            }
        }

        public DataType _type()
        {
            return dataType;
        }

        /// <summary>
        /// Two fields are equal when they are the same instance, or when they share the same
        /// DataType and the same name. The data source is not compared, so a field with the same
        /// name and type from another source counts as equal.
        /// </summary>
        public virtual bool equalsWith(IDataField other)
        {
            if (this == other)
            {
                return true;
            }

            if (other == null)
            {
                return false;
            }

            if (other._type() == _type())
            {
                return _name == other._name;
            }

            return false;
        }
    }

    internal class PlainDataField : DataFieldBase, BoolField, IDataField, IEqualityChecker<IDataField>
    {
        public PlainDataField(string name, string dataSource) : base(name, DataType.Boolean, dataSource)
        {
        }
    }

    /// <summary>
    /// Reads the one property named after the field, converts it to a ChartValue and adds date
    /// handling when the field is a date field.
    /// </summary>
    internal class FieldValueResolver : PathAccessor<ChartValue>
    {
        private readonly IDataField field;

        public FieldValueResolver(IDataField field) : base(field._name)
        {
            this.field = field;
        }

        /// <summary>
        /// Treats the whole path as one segment without splitting it, so a name containing dots or
        /// other separators is looked up as a single property. A null path gives no segments.
        /// </summary>
        protected override List<string> SplitPath(string? path)
        {
            if (path != null)
            {
                return new List<string>() { path };
            }

            return new List<string>();
        }

        /// <summary>
        /// Wraps the raw value first. For date fields, a value that already holds a ScriptDate is
        /// returned as a date, and a value IsEmptyType flags is parsed by the field's parser. When
        /// parsing fails, or the field is not a date field, the wrapped value is returned as is.
        /// </summary>
        protected override ChartValue ConvertValue(object data)
        {
            ChartValue value = ValueConverter2.FromObject(data);

            if (field is IDateDataField)
            {
                IDateDataField dateField = field as IDateDataField;

                if (ValueConverter2.IsDateValue(value))
                {
                    return (ChartValue)ValueConverter2.ToDate(value);
                }

                if (ValueConverter2.IsEmptyType(value))
                {
                    ScriptDate? date = dateField._dateParser()._parseDate(DataValueConverter._toString(value));

                    if (date != null)
                    {
                        return (ChartValue)date;
                    }
                }
            }

            return value;
        }

        protected override object? __ndda48569bfc6d60795556a5d(object? data, string path)
        {
            return null;
        }
    }

    /// <summary>
    /// Uses the same single-segment lookup as FieldValueResolver but has no field attached, so
    /// values are only wrapped by ValueConverter2.FromObject and never parsed into dates.
    /// </summary>
    internal class PassthroughValueResolver : PathAccessor<ChartValue>
    {
        public PassthroughValueResolver(string path) : base(path)
        {
        }

        protected override List<string> SplitPath(string? path)
        {
            if (path != null)
            {
                return new List<string>() { path };
            }

            return new List<string>();
        }

        protected override ChartValue ConvertValue(object data)
        {
            return ValueConverter2.FromObject(data);
        }

        protected override object? __ndda48569bfc6d60795556a5d(object? data, string path)
        {
            return null;
        }
    }

    /// <summary>
    /// Field of DataType.LocalDateTime that carries the parser used to turn text values into dates.
    /// The parser can be null when DataSchemaBuilder creates the field from a date object and no
    /// parser was supplied.
    /// </summary>
    internal class DateDataField : DataFieldBase, IDateDataField, IDataField, IEqualityChecker<IDataField>
    {
        private readonly IDateStringParser dateParser;

        public IDateStringParser _dateParser()
        {
            return dateParser;
        }

        public DateDataField(string name, string dataSource, IDateStringParser parser) :
        base(name, DataType.LocalDateTime, dataSource)
        {
            dateParser = parser;
        }
    }

    /// <summary>
    /// DataSchemaBuilder gives this field kind to every property first. Because it is a
    /// CalculatedDataField, it stays open to replacement by a more specific kind.
    /// </summary>
    internal class ScalarDataField : DataFieldBase,
    CalculatedDataField, IDataField, IEqualityChecker<IDataField>
    {
        public ScalarDataField(string name, string dataSource) :
        base(name, DataType.Number, dataSource)
        {
        }
    }

    internal class CollectionDataField : DataFieldBase,
    IDataField2, IDataField, IEqualityChecker<IDataField>
    {
        public CollectionDataField(string name, string dataSource) :
        base(name, (DataType)EmbeddedArrays.GetInt(14), dataSource)
        {
        }
    }

    internal class TextDataField : DataFieldBase,
    BooleanDataField, IDataField, IEqualityChecker<IDataField>
    {
        public TextDataField(string name, string dataSource) :
        base(name, DataType.String, dataSource)
        {
        }
    }

    /// <summary>
    /// Name-to-field lookup for one data source. The dictionary passed in is stored directly, so
    /// the caller and this schema share it, and later changes made through either are visible to
    /// both.
    /// </summary>
    internal class DataSchema :
    IDataSchema, IEqualityChecker<IDataSchema>
    {
        protected readonly Dictionary<string, IDataField> fieldMap;
        private string name;

        public DataSchema(Dictionary<string, IDataField> fields, string name)
        {
            fieldMap = fields;
            _name = name;
        }

        /// <summary>
        /// A null name is ignored, and an existing entry under the same name is replaced.
        /// </summary>
        public void _setDataField(string fieldName, IDataField field)
        {
            if (fieldName == null)
            {
                return;
            }
            fieldMap[fieldName] = field;
        }

        /// <summary>
        /// A null name gives null without touching the map.
        /// </summary>
        public IDataField? _getDataField(string fieldName)
        {
            if (fieldName == null)
            {
                return null;
            }
            return DictionaryExtensions.get(fieldMap, fieldName);
        }

        public List<string> _getFieldNames()
        {
            return HashHelper._getPropertyNames(fieldMap, true);
        }

        public string _name
        {
            get
            {
                return name;
            }
            private set
            {
                name = value;
            }
        }

        /// <summary>
        /// Schemas compare by reference only, so two separately built schemas with identical fields
        /// are still unequal.
        /// </summary>
        public bool equalsWith(IDataSchema other)
        {
            return this == other;
        }
    }

    internal class DataSchemaBuilder
    {
        public IDataSchema _buildDataSchema(
            string schemaName,
            List<object?> items,
            IDateStringParser? parser
        )
        {
            return new DataSchema(
                BuildFieldMap(schemaName, items, parser),
                schemaName
            );
        }

        /// <summary>
        /// The empty schema has no fields and a null name, which DataSourceRegistry._add handles
        /// through its unnamed-source branch.
        /// </summary>
        public IDataSchema _buildEmptyDataSchema()
        {
            return new DataSchema(
                new Dictionary<string, IDataField>(),
                null
            );
        }

        /// <summary>
        /// Infers one field per property across all items, with every property starting as a
        /// ScalarDataField. While a property's field is still a CalculatedDataField, each item's
        /// value can replace it: a number gives a CollectionDataField, and a string gives a
        /// DateDataField if the parser accepts it and a TextDataField otherwise. A date object
        /// gives a DateDataField and a boolean gives a PlainDataField. A value matching none of
        /// these tests leaves the field as it was, so a later item can still decide it.
        /// </summary>
        protected virtual Dictionary<string, IDataField> BuildFieldMap(
            string schemaName,
            List<object?> items,
            IDateStringParser? parser
        )
        {
            Dictionary<string, IDataField> fields = new Dictionary<string, IDataField>();

            foreach (object? item in items)
            {
                // Null items are skipped entirely and add no properties.
                if (item != null)
                {
                    foreach (string propertyName in HashHelper._getPropertyNames(item, true))
                    {
                        IDataField? field = DictionaryExtensions.get(fields, propertyName);

                        if (field == null)
                        {
                            // Created the first time a property name appears and stored under that
                            // name, with schemaName as its data source.
                            field = fields[propertyName] = new ScalarDataField(propertyName, schemaName);
                        }

                        object propertyValue = HashHelper._getPropertyValue(item, propertyName);

                        if (field is CalculatedDataField)
                        {
                            // For example, a property whose value is 3 is replaced by a
                            // CollectionDataField with the same name and data source.
                            if (NumberUtil.TypeOf(propertyValue) == "number")
                            {
                                field = fields[propertyName] = new CollectionDataField(propertyName, schemaName);
                            }
                            else
                            {
                                if (HashHelper._anyObjectIsString(propertyValue))
                                {
                                    if (parser == null)
                                    {
                                        field = fields[propertyName] = new TextDataField(propertyName, schemaName);
                                    }
                                    else
                                    {
                                        // With a parser, a string counts as a date only if the
                                        // parser returns a non-null result for it; otherwise the
                                        // property becomes text.
                                        if (parser._parseDate(HashHelper._anyObjectToString(propertyValue)) == null)
                                        {
                                            field = fields[propertyName] = new TextDataField(propertyName, schemaName);
                                        }
                                        else
                                        {
                                            field = fields[propertyName] = new DateDataField(propertyName, schemaName, parser);
                                        }
                                    }
                                }
                                else
                                {
                                    if (HashHelper._anyObjectIsDate(propertyValue))
                                    {
                                        field = fields[propertyName] = new DateDataField(propertyName, schemaName, parser);
                                    }
                                    else
                                    {
                                        if (NumberUtil.TypeOf(propertyValue) == "boolean")
                                        {
                                            field = fields[propertyName] = new PlainDataField(propertyName, schemaName);
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }

            return fields;
        }
    }
}
