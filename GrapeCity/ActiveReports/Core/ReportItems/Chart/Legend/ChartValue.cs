/*
 * Wraps one chart value of one of several kinds and records the kind as a string key in Type. The
 * public constructor takes that key from the caller or from GetTypeName. It then fills one typed
 * field: the number, bool, date or string field. Value rebuilds the raw object from that field
 * when needed. Implicit conversions let the value stand in for doubles, ints, strings, DateTimes
 * and ScriptDates. Arithmetic first converts both operands to double. Comparison and equality read
 * the typed fields directly when both operands share a kind; otherwise comparison falls back to
 * ScriptValues.Compare.
 */
using System;
using System.Data;
using System.Globalization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartValue
    {
        /// <summary>
        /// Raw object behind this value. The private nullable constructors leave it null, and the
        /// Value getter then fills it in and caches it.
        /// </summary>
        private object value;

        /// <summary>
        /// Only the typed field that matches Type is ever set; the other three stay null for the
        /// life of the instance.
        /// </summary>
        private double? numberValue;

        private DateTime? dateValue;

        private bool? boolValue;

        private string stringValue;

        /// <summary>
        /// Kind key. Every constructor sets it once, and the operators compare it against keys
        /// looked up from ResourceStrings.
        /// </summary>
        private string type;

        /// <summary>
        /// The value must be non-null. An explicit typeName overrides GetTypeName, so the key is
        /// trusted as given. A kind that matches none of the four looked-up keys ends in the
        /// ArgumentException branch.
        /// </summary>
        internal ChartValue(object value, string typeName = null)
        {
            if (value == null)
            {
                throw new ArgumentNullException(ResourceStrings.LookupString("", 57514));
            }

            this.value = value;
            string kind = typeName != null ? typeName : GetTypeName(value);
            if (kind == ResourceStrings.LookupString("", 60096))
            {
                // The cast throws InvalidCastException if a caller forces this kind onto a value
                // that is not a string.
                this.stringValue = (string)value;
            }
            else if (kind == ResourceStrings.LookupString("", 62392))
            {
                this.numberValue = System.Convert.ToDouble(value);
            }
            else if (kind == ResourceStrings.LookupString("", 62434))
            {
                this.boolValue = (bool)value;
            }
            else if (kind == ResourceStrings.LookupString("", 62805))
            {
                // A ScriptDate input is kept as the raw object, and its local DateTime goes into
                // dateValue. A plain DateTime is wrapped in a new ScriptDate, so Value hands back
                // a ScriptDate for this kind.
                ScriptDate date = value as ScriptDate;
                if (date != null)
                {
                    this.dateValue = date.getLocalDateTime();
                }
                else
                {
                    this.dateValue = (DateTime)value;
                    this.value = new ScriptDate((DateTime)value, null);
                }
            }
            else
            {
                throw new System.ArgumentException(ResourceStrings.LookupString("", 57849));
            }

            this.Type = kind;
        }

        /// <summary>
        /// The implicit double, bool and DateTime operators reach these nullable constructors,
        /// because T to T? is a better conversion than T to object. The raw value stays null until
        /// Value is read.
        /// </summary>
        private ChartValue(double? value)
        {
            if (value == null)
            {
                throw new ArgumentNullException(ResourceStrings.LookupString("", 59207));
            }

            this.Type = ResourceStrings.LookupString("", 57508);
            this.numberValue = value;
        }

        private ChartValue(bool? value)
        {
            if (value == null)
            {
                throw new ArgumentNullException(ResourceStrings.LookupString("", 61645));
            }

            this.Type = ResourceStrings.LookupString("", 57633);
            this.boolValue = value;
        }

        private ChartValue(DateTime? value)
        {
            if (value == null)
            {
                throw new ArgumentNullException(ResourceStrings.LookupString("", 60979));
            }

            this.Type = ResourceStrings.LookupString("", 58534);
            this.dateValue = value;
        }

        public string Type
        {
            get
            {
                return this.type;
            }

            private set
            {
                this.type = value;
            }
        }

        /// <summary>
        /// Rebuilds the raw object from the first typed field that is set, checking number, bool,
        /// date and then string. A date comes back as a new ScriptDate. The result is cached in
        /// value, so later reads return the same instance.
        /// </summary>
        public object Value
        {
            get
            {
                if (this.value == null)
                {
                    if (this.numberValue != null)
                    {
                        this.value = numberValue.Value;
                    }
                    else if (this.boolValue != null)
                    {
                        this.value = boolValue.Value;
                    }
                    else if (this.dateValue != null)
                    {
                        this.value = new ScriptDate(dateValue.Value, null);
                    }
                    else if (this.stringValue != null)
                    {
                        this.value = stringValue;
                    }
                }

                return this.value;
            }
        }

        public static implicit operator ChartValue(double value)
        {
            return new ChartValue(value);
        }

        public static implicit operator double(ChartValue obj)
        {
            if (obj.Type == ResourceStrings.LookupString("", 57558))
            {
                return obj.numberValue.Value;
            }

            return ScriptValues.ToDouble(obj.Value);
        }

        public static implicit operator ChartValue(double? value)
        {
            if (value == null)
            {
                return null;
            }

            return new ChartValue(value);
        }

        /// <summary>
        /// A null reference maps to a null double?; anything else goes through the double
        /// conversion above.
        /// </summary>
        public static implicit operator double?(ChartValue obj)
        {
            if (obj == null)
            {
                return null;
            }

            return (double)obj;
        }

        /// <summary>
        /// Convert.ToInt32 rounds half to even (2.5 gives 2 and 3.5 gives 4) and throws
        /// OverflowException outside the Int32 range.
        /// </summary>
        public static implicit operator int(ChartValue obj)
        {
            return System.Convert.ToInt32((double)obj);
        }

        public static implicit operator ChartValue(string value)
        {
            if (value == null)
            {
                return null;
            }

            // The kind key is passed explicitly, so GetTypeName is skipped for string input.
            return new ChartValue(value, ResourceStrings.LookupString("", 58205));
        }

        public static implicit operator string(ChartValue obj)
        {
            // The cast to object keeps the null test off the overloaded ==, which would route
            // through Equals.
            if ((object)obj == null)
            {
                return null;
            }

            return obj.toString();
        }

        public static implicit operator ChartValue(bool value)
        {
            return new ChartValue(value);
        }

        public static implicit operator ChartValue(bool? value)
        {
            if (value == null)
            {
                return null;
            }

            return new ChartValue(value);
        }

        public static implicit operator ChartValue(DateTime value)
        {
            return new ChartValue(value);
        }

        public static implicit operator DateTime(ChartValue obj)
        {
            if (obj.Type == ResourceStrings.LookupString("", 58633))
            {
                return obj.dateValue.Value;
            }

            // Any other kind is converted from its raw object by ScriptValues.ToDateTime.
            return ScriptValues.ToDateTime(obj.Value);
        }

        public static implicit operator ChartValue(DateTime? value)
        {
            if (value == null)
            {
                return null;
            }

            return new ChartValue(value);
        }

        public static implicit operator DateTime?(ChartValue obj)
        {
            if ((object)obj == null)
            {
                return null;
            }

            return (DateTime)obj;
        }

        public static implicit operator ChartValue(ScriptDate value)
        {
            if (value == null)
            {
                return null;
            }

            return new ChartValue(value, ResourceStrings.LookupString("", 61350));
        }

        /// <summary>
        /// For the date kind, this returns the cached ScriptDate when Value holds one and otherwise
        /// builds one from dateValue. Other kinds are converted through ScriptValues.ToDateTime
        /// into a new ScriptDate.
        /// </summary>
        public static implicit operator ScriptDate(ChartValue obj)
        {
            if ((object)obj == null)
            {
                return null;
            }

            object current = obj.Value;
            if (obj.Type == ResourceStrings.LookupString("", 58073))
            {
                ScriptDate date = current as ScriptDate;
                if (date != null)
                {
                    return date;
                }

                return new ScriptDate(obj.dateValue.Value, null);
            }

            return new ScriptDate(ScriptValues.ToDateTime(current), null);
        }

        /// <summary>
        /// Joins the two string forms instead of adding; numbers 1 and 2 give "12". A null operand
        /// becomes a null string, which C# concatenation treats as empty.
        /// </summary>
        public static string operator +(ChartValue left, ChartValue right)
        {
            return (string)left + (string)right;
        }

        /// <summary>
        /// Both operands go through the implicit double conversion. A NaN on either side returns a
        /// fixed value from EmbeddedArrays, and the double result is wrapped again by the implicit
        /// ChartValue operator.
        /// </summary>
        public static ChartValue operator -(ChartValue left, ChartValue right)
        {
            double leftNumber = left;
            double rightNumber = right;
            if (double.IsNaN(leftNumber) || double.IsNaN(rightNumber))
            {
                return EmbeddedArrays.GetDouble(2);
            }

            return leftNumber - rightNumber;
        }

        public static ChartValue operator *(ChartValue left, ChartValue right)
        {
            double leftNumber = left;
            double rightNumber = right;
            if (double.IsNaN(leftNumber) || double.IsNaN(rightNumber))
            {
                return EmbeddedArrays.GetDouble(2);
            }

            return leftNumber * rightNumber;
        }

        /// <summary>
        /// After the NaN check, a divisor equal to the EmbeddedArrays value at index 0 picks one of
        /// three fixed results. The choice depends on how the dividend compares with that same
        /// value; any other divisor uses plain double division.
        /// </summary>
        public static ChartValue operator /(ChartValue left, ChartValue right)
        {
            double leftNumber = left;
            double rightNumber = right;
            if (double.IsNaN(leftNumber) || double.IsNaN(rightNumber))
            {
                return EmbeddedArrays.GetDouble(2);
            }

            if (rightNumber == EmbeddedArrays.GetDouble(0))
            {
                if (leftNumber == EmbeddedArrays.GetDouble(0))
                {
                    return EmbeddedArrays.GetDouble(2);
                }
                else if (leftNumber > EmbeddedArrays.GetDouble(0))
                {
                    return EmbeddedArrays.GetDouble(6);
                }
                else
                {
                    return EmbeddedArrays.GetDouble(5);
                }
            }
            else
            {
                return leftNumber / rightNumber;
            }
        }

        /// <summary>
        /// When both operands are non-null and share a kind, the matching typed fields are
        /// compared. Numbers use the lifted nullable comparison, dates use the ScriptDate operator
        /// on Value, and strings require CompareStrings to return -1. Mismatched kinds or null
        /// operands fall back to ScriptValues.Compare.
        /// </summary>
        public static bool operator <(ChartValue left, ChartValue right)
        {
            if ((object)left != null && (object)right != null && left.Type == right.Type)
            {
                string kind = left.Type;
                if (kind == ResourceStrings.LookupString("", 62524))
                {
                    return left.numberValue < right.numberValue;
                }
                else if (kind == ResourceStrings.LookupString("", 62238))
                {
                    // Each bool is mapped to a 0 or 1 flag through the same expression on both
                    // sides, so only the flags are ordered.
                    int leftFlag = ((left.boolValue == (EmbeddedArrays.GetInt(0) != 0) ? 1 : 0) == EmbeddedArrays.GetInt(0)) ? 1 : 0;
                    int rightFlag = ((right.boolValue == (EmbeddedArrays.GetInt(0) != 0) ? 1 : 0) == EmbeddedArrays.GetInt(0)) ? 1 : 0;
                    return leftFlag < rightFlag;
                }
                else if (kind == ResourceStrings.LookupString("", 62495))
                {
                    return (ScriptDate)left.Value < (ScriptDate)right.Value;
                }
                else if (kind == ResourceStrings.LookupString("", 59688))
                {
                    return StringUtils.CompareStrings(left.stringValue, right.stringValue) == -1;
                }
                else
                {
                    return EmbeddedArrays.GetInt(0) != 0;
                }
            }
            else
            {
                return ScriptValues.Compare(left, right) == -1;
            }
        }

        /// <summary>
        /// Mirrors the &lt; operator branch for branch. The string and fallback branches test
        /// against the EmbeddedArrays value at index 1 instead of -1.
        /// </summary>
        public static bool operator >(ChartValue left, ChartValue right)
        {
            if ((object)left != null && (object)right != null && left.Type == right.Type)
            {
                string kind = left.Type;
                if (kind == ResourceStrings.LookupString("", 59388))
                {
                    return left.numberValue > right.numberValue;
                }
                else if (kind == ResourceStrings.LookupString("", 62407))
                {
                    int leftFlag = ((left.boolValue == (EmbeddedArrays.GetInt(0) != 0) ? 1 : 0) == EmbeddedArrays.GetInt(0)) ? 1 : 0;
                    int rightFlag = ((right.boolValue == (EmbeddedArrays.GetInt(0) != 0) ? 1 : 0) == EmbeddedArrays.GetInt(0)) ? 1 : 0;
                    return leftFlag > rightFlag;
                }
                else if (kind == ResourceStrings.LookupString("", 63541))
                {
                    return (ScriptDate)left.Value > (ScriptDate)right.Value;
                }
                else if (kind == ResourceStrings.LookupString("", 63124))
                {
                    return StringUtils.CompareStrings(left.stringValue, right.stringValue) == EmbeddedArrays.GetInt(1);
                }
                else
                {
                    return EmbeddedArrays.GetInt(0) != 0;
                }
            }
            else
            {
                return ScriptValues.Compare(left, right) == EmbeddedArrays.GetInt(1);
            }
        }

        public static bool operator ==(ChartValue left, ChartValue right)
        {
            // Calls the static Equals, which handles null operands without dereferencing them.
            return Equals(left, right);
        }

        public static bool operator !=(ChartValue left, ChartValue right)
        {
            return (Equals(left, right) ? 1 : 0) == EmbeddedArrays.GetInt(0);
        }

        public override bool Equals(object obj)
        {
            ChartValue other = obj as ChartValue;
            if ((object)other != null)
            {
                return Equals(this, other);
            }

            // A non-ChartValue argument falls back to reference equality, which it cannot satisfy.
            return base.Equals(obj);
        }

        /// <summary>
        /// Hashes the first typed field that is set, checking number, date, bool and then string.
        /// It falls back to the object identity hash when no typed field is set.
        /// </summary>
        public override int GetHashCode()
        {
            if (this.numberValue != null)
            {
                return this.numberValue.GetHashCode();
            }

            if (this.dateValue != null)
            {
                return this.dateValue.GetHashCode();
            }

            if (this.boolValue != null)
            {
                return this.boolValue.GetHashCode();
            }

            if (this.stringValue != null)
            {
                return this.stringValue.GetHashCode();
            }

            return base.GetHashCode();
        }

        public override string ToString()
        {
            return toString();
        }

        /// <summary>
        /// String.ToLower uses the current culture.
        /// </summary>
        public string toLowerCase()
        {
            return this.toString().ToLower();
        }

        /// <summary>
        /// Formats from Value. ScriptDate goes through ConvertHelper, and bools map to two
        /// looked-up strings. Doubles use the invariant culture, so 1.5 prints as "1.5" in every
        /// locale; other objects use their own ToString.
        /// </summary>
        public string toString()
        {
            object current = this.Value;
            if (current is ScriptDate)
            {
                return ConvertHelper.toString((ScriptDate)current);
            }
            else if (current is bool)
            {
                bool flag = (bool)current;
                if (flag)
                {
                    return ResourceStrings.LookupString("", 63322);
                }
                else
                {
                    return ResourceStrings.LookupString("", 62351);
                }
            }
            else if (current is double)
            {
                return ((double)current).ToString(CultureInfo.InvariantCulture);
            }
            else
            {
                return current.ToString();
            }
        }

        /// <summary>
        /// Only the number kind and the date kind have a numeric form: the stored double, or the
        /// ScriptDate's getTime. Any other kind throws NotImplementedException carrying the Type.
        /// </summary>
        public double valueOf()
        {
            string kind = this.Type;
            if (kind == ResourceStrings.LookupString("", 57472))
            {
                return this.numberValue.Value;
            }
            else if (kind == ResourceStrings.LookupString("", 58883))
            {
                return ((ScriptDate)this.Value).getTime();
            }
            else
            {
                throw new NotImplementedException(this.Type);
            }
        }

        public static bool Equals(ChartValue left, ChartValue right)
        {
            // Null is tested through object casts so that the overloaded == is not re-entered
            // here.
            bool leftIsNull = (object)left == null;
            bool rightIsNull = (object)right == null;
            // Mismatched nullness, both-null, and mismatched kinds each return a fixed
            // EmbeddedArrays result before any field is read.
            if (leftIsNull != rightIsNull)
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }

            if (leftIsNull)
            {
                return EmbeddedArrays.GetInt(1) != 0;
            }

            string kind = left.Type;
            if (kind != right.Type)
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }

            if (kind == ResourceStrings.LookupString("", 61210))
            {
                // Two NaNs are handled before the lifted ==, because IEEE comparison makes NaN ==
                // NaN false.
                if (left.numberValue.HasValue && double.IsNaN(left.numberValue.Value)
                    && right.numberValue.HasValue && double.IsNaN(right.numberValue.Value))
                {
                    return EmbeddedArrays.GetInt(1) != 0;
                }

                return left.numberValue == right.numberValue;
            }
            else if (kind == ResourceStrings.LookupString("", 60841))
            {
                // String == compares ordinally, by exact characters.
                return left.stringValue == right.stringValue;
            }
            else if (kind == ResourceStrings.LookupString("", 63155))
            {
                return left.boolValue == right.boolValue;
            }
            else if (kind == ResourceStrings.LookupString("", 60286))
            {
                // Dates are compared through ScriptDate.Equals on Value, not through dateValue.
                return ((ScriptDate)left.Value).Equals((ScriptDate)right.Value);
            }
            else
            {
                throw new NotSupportedException(kind);
            }
        }

        /// <summary>
        /// Matches the exact runtime type. DateTime and ScriptDate share one key, and other numeric
        /// types accepted by ScriptValues.IsNumberValue get the same key as double. Anything else
        /// returns null.
        /// </summary>
        private static string GetTypeName(object value)
        {
            System.Type valueType = value.GetType();
            if (valueType == typeof(string))
            {
                return ResourceStrings.LookupString("", 59684);
            }
            else if (valueType == typeof(double))
            {
                return ResourceStrings.LookupString("", 61928);
            }
            else if (valueType == typeof(bool))
            {
                return ResourceStrings.LookupString("", 59243);
            }
            else if (valueType == typeof(DateTime) || valueType == typeof(ScriptDate))
            {
                return ResourceStrings.LookupString("", 61101);
            }
            else if (ScriptValues.IsNumberValue(value))
            {
                return ResourceStrings.LookupString("", 61928);
            }

            return null;
        }
    }
}
