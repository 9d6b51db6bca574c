/*
 * Converts between raw values and ChartValue. DataValueAccessor reads a named property from a
 * record with HashHelper, wraps it through ValueConverter2.FromObject and then narrows it with
 * DataValueConverter to a bool, date, string or number, or null. ValueConverter2 holds the
 * wrapping and unwrapping, the type tests and the typed conversions. Those conversions throw
 * ChartException2 when a value has a type they do not accept.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataValueAccessor
    {
        public static ChartValue? _dataValue(object? data, string name)
        {
            return ValueConverter2.FromObject(HashHelper._getPropertyValue(data, name));
        }

        public static bool? _boolValueOrNull(object? data, string name)
        {
            return DataValueConverter._toBoolOrNull(DataValueAccessor._dataValue(data, name));
        }

        /// <summary>
        /// A value that IsEmptyType flags is replaced by the parser's result for its text before
        /// the date conversion. Any other value goes to the conversion unchanged.
        /// </summary>
        public static ScriptDate? _dateValueOrNull(object? data, string name, IDateStringParser parser)
        {
            ChartValue? value = DataValueAccessor._dataValue(data, name);

            if (ValueConverter2.IsEmptyType(value))
            {
                value = (ChartValue)parser._parseDate(DataValueConverter._toString(value));
            }
            return DataValueConverter._toDateOrNull(value);
        }

        public static string? _stringValueOrNull(object? data, string name)
        {
            return DataValueConverter._toStringOrNull(_dataValue(data, name));
        }

        public static double? _numberValueOrNull(object? data, string name)
        {
            return DataValueConverter._toNumberOrNull(_dataValue(data, name));
        }
    }

    internal class ValueConverter2
    {
        /// <summary>
        /// Wraps only booleans, numbers, strings and date objects, plus chars, which become
        /// one-character strings. Null gives null, and an existing ChartValue is returned as the
        /// same instance. Any other value gives null.
        /// </summary>
        public static ChartValue? FromObject(object? data)
        {
            if (data == null)
            {
                return null;
            }

            ChartValue? value = data as ChartValue;
            if (value != null)
            {
                return value;
            }

            string type = NumberUtil.TypeOf(data);
            if (type == "boolean")
            {
                return new ChartValue(data, null);
            }

            if (type == "number")
            {
                return new ChartValue(data, null);
            }

            if (type == "string")
            {
                return new ChartValue(data, null);
            }

            if (HashHelper._anyObjectIsDate(data))
            {
                return new ChartValue(data, null);
            }

            if (data is char)
            {
                return new ChartValue((object)((char)data).ToString(), null);
            }

            return null;
        }

        public static object? ToObject(ChartValue? value)
        {
            if (value == null)
            {
                return null;
            }

            return value.Value;
        }

        /// <summary>
        /// Builds a new dictionary with the same keys, each value unwrapped through ToObject, so
        /// null entries stay null.
        /// </summary>
        public static Dictionary<string, object?> ToObjectDictionary(Dictionary<string, ChartValue> values)
        {
            Dictionary<string, object?> result = new Dictionary<string, object?>();

            foreach (KeyValuePair<string, ChartValue> pair in values)
            {
                result[pair.Key] = ValueConverter2.ToObject(pair.Value);
            }

            return result;
        }

        /// <summary>
        /// This test, IsMarkerType and IsEmptyType only compare the type name from
        /// NumberUtil.TypeOf with "boolean", "number" and "string" respectively.
        /// </summary>
        public static bool IsSpecialType(ChartValue? value)
        {
            return NumberUtil.TypeOf(value) == "boolean";
        }

        public static bool IsDateValue(ChartValue? value)
        {
            if (value == null)
            {
                return false;
            }

            return value.Value is ScriptDate;
        }

        public static bool IsMarkerType(ChartValue? value)
        {
            return NumberUtil.TypeOf(value) == "number";
        }

        public static bool IsEmptyType(ChartValue? value)
        {
            return NumberUtil.TypeOf(value) == "string";
        }

        public static ChartValue? FromBool(bool value)
        {
            return new ChartValue(value, null);
        }

        /// <summary>
        /// Coerces by value.Type. A boolean is returned as itself, a string is true when non-empty,
        /// and a number is true unless it is 0 or NaN. An "object" is always true and a null value
        /// is false. For example, 2.5 gives true and 0 gives false. Any other type throws
        /// ChartException2.
        /// </summary>
        public static bool ToBool(ChartValue? value)
        {
            if (value == null)
            {
                return false;
            }

            switch (value.Type)
            {
                case "boolean":
                    {
                        return (bool)value.Value;
                    }

                case "string":
                    {
                        return value.toString() != "";
                    }

                case "number":
                    {
                        double number = value.valueOf();

                        if (number != 0 && !(NumberUtil.isNaN(number)))
                        {
                            return true;
                        }

                        return false;
                    }

                case "object":
                    {
                        return true;
                    }
            }

            throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(24), new object[] { value });
        }

        public static ChartValue? FromDate(ScriptDate? date)
        {
            return new ChartValue(date, null);
        }

        /// <summary>
        /// Only a value holding a ScriptDate converts; anything else throws ChartException2.
        /// </summary>
        public static ScriptDate? ToDate(ChartValue? value)
        {
            if (value.Value is ScriptDate)
            {
                return (ScriptDate)value;
            }

            throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(24), new object[] { value });
        }

        public static ChartValue? FromNumber(double value)
        {
            return new ChartValue(value, null);
        }

        /// <summary>
        /// ToNumber and ToString2 accept only the matching TypeOf result and throw ChartException2
        /// for every other value. They never coerce the way ToBool does.
        /// </summary>
        public static double ToNumber(ChartValue? value)
        {
            if (NumberUtil.TypeOf(value) == "number")
            {
                return (double)value;
            }

            throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(24), new object[] { value });
        }

        public static ChartValue? FromString(string value)
        {
            return new ChartValue(value, null);
        }

        public static string ToString2(ChartValue? value)
        {
            if (NumberUtil.TypeOf(value) == "string")
            {
                return (string)value;
            }

            throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(24), new object[] { value });
        }

        /// <summary>
        /// Delegates entirely to the static ChartValue.Equals, so equality follows whatever that
        /// method defines.
        /// </summary>
        public static bool AreEqual(ChartValue? left, ChartValue? right)
        {
            return ChartValue.Equals(left, right);
        }
    }
}
