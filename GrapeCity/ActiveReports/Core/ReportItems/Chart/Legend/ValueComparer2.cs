/*
 * Compares two data items on one field, choosing how to read the values from the runtime type of
 * the resolved field definition.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ValueComparer2
    {
        public static readonly ValueComparer2 _defaultComparer = new ValueComparer2();
        public double _compare(object a, object b, IDataField field)
        {
            var _sourceFieldDefinition = DataFieldHelper._getDataField(field);
            // The type checks run in this order and the first match wins. IDataField2 values are
            // read as numbers, BooleanDataField values as strings, IDateDataField values as dates
            // using the field's own date parser, and BoolField values as booleans. Each pair is
            // then compared by the default data value comparer.
            if (_sourceFieldDefinition is IDataField2)
            {
                var _f = _sourceFieldDefinition as IDataField2;
                return DataValueComparer._defaultDataValueTypeComparer._compare(DataValueConverter._fromNumberOrNull(DataValueAccessor._numberValueOrNull(a, _f._name)), DataValueConverter._fromNumberOrNull(DataValueAccessor._numberValueOrNull(b, _f._name)));
            }
            else if (_sourceFieldDefinition is BooleanDataField)
            {
                var _f = _sourceFieldDefinition as BooleanDataField;
                return DataValueComparer._defaultDataValueTypeComparer._compare(DataValueConverter._fromStringOrNull(DataValueAccessor._stringValueOrNull(a, _f._name)), DataValueConverter._fromStringOrNull(DataValueAccessor._stringValueOrNull(b, _f._name)));
            }
            else if (_sourceFieldDefinition is IDateDataField)
            {
                var _f = _sourceFieldDefinition as IDateDataField;
                return DataValueComparer._defaultDataValueTypeComparer._compare(DataValueConverter._fromDateOrNull(DataValueAccessor._dateValueOrNull(a, _f._name, _f._dateParser())), DataValueConverter._fromDateOrNull(DataValueAccessor._dateValueOrNull(b, _f._name, _f._dateParser())));
            }
            else if (_sourceFieldDefinition is BoolField)
            {
                var _f = _sourceFieldDefinition as BoolField;
                return DataValueComparer._defaultDataValueTypeComparer._compare(DataValueConverter._fromBoolOrNull(DataValueAccessor._boolValueOrNull(a, _f._name)), DataValueConverter._fromBoolOrNull(DataValueAccessor._boolValueOrNull(b, _f._name)));
            }
            // A field of none of these types yields the same stored constant for every pair of
            // items.
            return EmbeddedArrays.GetDouble(0);
        }
    }
}
