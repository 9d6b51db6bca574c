/*
 * Classifies the text of a literal into a typed constant and carries that value as an expression
 * node. Recognize hands the text to GetConstantResult, which tries the recognizers in a fixed
 * order: integer, floating point, boolean, date/time, and otherwise keeps the raw text as a
 * String. Each recognizer scans the string by index with ValidateDigit as the shared per-base
 * digit reader, and IsDateTime chains IsDate then IsTime over one index passed by ref.
 * GenerateExpressionString turns the stored value back into text, and equality and hashing depend
 * only on that value.
 */
using System;
using System.Globalization;

namespace GrapeCity.Enterprise.Data.Expressions 
{
	/// <summary>
	/// Handles constant expression such as "string constants" and numerical constants.
	/// </summary>
    [Serializable]
	public sealed class ConstantExpressionInfo : ExpressionInfo
	{
		/// <summary>
		/// Per-type seed XORed with the value's hash in GetHashCode; a null value hashes to this
		/// seed alone.
		/// </summary>
		private static readonly int HashSalt = typeof(ConstantExpressionInfo).GetHashCode();

		#region FieldDeclaration

		/// <summary>
		/// Reported by IsExpression; together with a String result type it makes
		/// GenerateExpressionString wrap the value in double quotes.
		/// </summary>
		private readonly bool _isExpression;
		/// <summary>
		/// When built by Recognize this holds an int, long, short, double, float, decimal, bool,
		/// DateTime or the raw text, depending on which recognizer matched.
		/// </summary>
		private readonly object _constantResult;

		#endregion FieldDeclaration

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="expression"></param>
		/// <param name="constantResult"></param>
		/// <param name="resultType"></param>
        /// <param name="isExpression"></param>
		public ConstantExpressionInfo(string expression, object constantResult, ExpressionResultType resultType, bool isExpression)
			: base(expression, resultType)
		{
			_constantResult = constantResult;
            _isExpression = isExpression;
		}

        /// <summary>
        /// Returns the constant result
        /// </summary>
        public object Value { get { return _constantResult; } }

		#region Property Accessors

		/// <summary>
		/// Returns true
		/// </summary>
		public override bool IsConstant { get { return true; } }

        /// <summary>
        /// True or False according to the parameter provided in Constructor.
        /// </summary>
        public override bool IsExpression { get { return _isExpression; } }

        #endregion Property Accessors


		#region Auxiliary methods

		/// <summary>
		/// Generate the string for this parse
		/// </summary>
		/// <returns></returns>
		public override string GenerateExpressionString()
		{
            // Overwrites the base Expression text as a side effect. Only String values flagged as
            // expressions get quotes; everything else is formatted with the invariant culture, so
            // 1.5 becomes "1.5" even under a culture that writes "1,5", and a null value becomes
            // an empty string.
            if (ResultType == ExpressionResultType.String && IsExpression)
                Expression = "\"" + _constantResult + "\"";
            else
                Expression = _constantResult == null ? string.Empty : string.Format(CultureInfo.InvariantCulture, "{0}", _constantResult);
			return Expression;
		}

		/// <summary>
		/// Expression input, which is a constant. We check what type of constant it is and return the 
		/// ParseResult
		/// </summary>
		/// <param name="expression"></param>
		/// <param name="isExpression"></param>
		/// <returns></returns>
		internal static ConstantExpressionInfo Recognize(string expression, bool isExpression)
		{
			// Null or empty text returns the base EmptyString instance instead of creating a new
			// node.
			if (string.IsNullOrEmpty(expression)) return (ConstantExpressionInfo)EmptyString;

			ExpressionResultType resultType;
			object resultValue = GetConstantResult(expression, out resultType);

			return new ConstantExpressionInfo(expression, resultValue, resultType, isExpression);
		}

		/// <summary>
		/// IsInteger claims digit-only text such as "42" as an int; the floating-point scan only
		/// accepts text with a decimal point, a signed exponent or a type suffix, so "1.5" reaches
		/// it because the integer scan stops at the '.'. Text matching no recognizer is returned
		/// unchanged with type String; no quote stripping happens here.
		/// </summary>
		private static object GetConstantResult(string expression, out ExpressionResultType resultType)
		{
			object result;
			if (IsInteger(expression, out result))
			{
				resultType = ExpressionResultType.Integer;
				return result;
			}
			if (IsFloatingPointLiteral(expression, out result))
			{
				resultType = ExpressionResultType.Float;
				return result;
			}
			if (IsBoolean(expression, out result))
			{
				resultType = ExpressionResultType.Boolean;
				return result;
			}
			if (IsDateTime(expression, out result))
			{
				resultType = ExpressionResultType.DateTime;
				return result;
			}
			resultType = ExpressionResultType.String;
			return expression;
		}

		#region Booleans

		/// <summary>
		/// Case-insensitive invariant-culture match against "True" and "False"; any other text,
		/// null included, returns false.
		/// </summary>
		internal static bool IsBoolean(string s, out object result)
		{
			if (bool.TrueString.Equals(s, StringComparison.InvariantCultureIgnoreCase))
			{
				result = true;
				return true;
			}

			if (bool.FalseString.Equals(s, StringComparison.InvariantCultureIgnoreCase))
			{
				result = false;
				return true;
			}

			result = false;
			return false;
		}

		#endregion

		#region Integer

		internal static bool IsInteger(string s, out object result)
		{
			result = null;
			int sign = 1;

			if (string.IsNullOrEmpty(s)) return false;
			int index = 0;
			if (s[index] == '-')
			{
				index++;
				sign = -1;

				if (index >= s.Length) return false;
			}
			else if (s[index] == '+')
			{
				index++;
				if (index >= s.Length) return false;
			}

			DigitType type = DigitType.IntLiteral;
			if (s[index] == '&')
			{
				index++;
				if (index >= s.Length) return false;
				if (s[index] == 'h' || s[index] == 'H')
				{
					index++;
					type = DigitType.HexLiteral;
				}
				else if (s[index] == 'o' || s[index] == 'O')
				{
					index++;
					type = DigitType.OctalLiteral;
				}
				else return false;

				if (index >= s.Length) return false;
			}

			int answer = 0;
			// At least one digit is required after any sign or prefix, so "+" or "&H" alone
			// returns false.
			if (!ValidateDigit(s[index], type, out answer)) return false;

			long value = answer;
			index++;

			while (index < s.Length && ValidateDigit(s[index], type, out answer))
			{
				switch (type)
				{
					case DigitType.HexLiteral:
						value *= 16;
						break;
					case DigitType.OctalLiteral:
						value *= 8;
						break;
					default:
						value *= 10;
						break;
				}
				value += answer;
				index++;
			}
			value *= sign;

			if (index >= s.Length)
			{
				if (value <= int.MaxValue && value >= int.MinValue)
				{
					result = Convert.ToInt32(value);
				}
				else
				{
					result = value;
				}
				return true;
			}

			if (s[index] == 's' || s[index] == 'S')
			{
				if (value <= Int16.MaxValue && value >= Int16.MinValue)
				{
					result = Convert.ToInt16(value);
				}
				else
				{
					throw new OverflowException("value too large to be a short");
				}
				index++;

				if (index >= s.Length) return true;
			}

			if (s[index] == 'i' || s[index] == 'I')
			{
				if (value <= Int32.MaxValue && value >= Int32.MinValue)
				{
					result = Convert.ToInt32(value);
				}
				else
				{
					throw new OverflowException("value too large to be an int");
				}
				index++;

				if (index >= s.Length) return true;
			}

			if (s[index] == 'l' || s[index] == 'L')
			{
				result = value;
				index++;
				if (index >= s.Length) return true;
			}

			result = 0;
			return false;
		}

		/// <summary>
		/// Selects the digit set checked by ValidateDigit and the multiplier IsInteger uses per
		/// digit: 10, 16 or 8.
		/// </summary>
		private enum DigitType
		{
			IntLiteral,
			HexLiteral,
			OctalLiteral
		}

		/// <summary>
		/// Converts one character to its digit value in the given base and reports whether it
		/// belongs to that base; hex accepts both letter cases, so 'c' and 'C' both give 12, and
		/// octal rejects '8' and '9'.
		/// </summary>
		private static bool ValidateDigit(char c, DigitType type, out int result)
		{
			result = 0;

			switch (type)
			{
				case DigitType.HexLiteral:
					if (c >= '0' && c <= '9')
					{
						result = c - '0';
						return true;
					}
					if (c >= 'a' && c <= 'f')
					{
						result = 0xA + (c - 'a');
						return true;
					}
					if (c >= 'A' && c <= 'F')
					{
						result = 0xA + (c - 'A');
						return true;
					}
					return false;
				case DigitType.OctalLiteral:
					if (c >= '0' && c <= '7')
					{
						result = c - '0';
						return true;
					}
					return false;
				default:
					if (c >= '0' && c <= '9')
					{
						result = c - '0';
						return true;
					}
					return false;
			}
		}

		#endregion

		#region DateTimes

		/// <summary>
		/// Accepts a literal enclosed in '#' holding a date, a time, or a date then a time, e.g.
		/// "#3/14/2021 2:30 PM#" gives 2021-03-14 14:30:00. Whitespace is skipped after the opening
		/// '#', between date and time, and before the closing '#', which must be the last
		/// character. A date alone gets 12:00:00 because IsTime leaves hour at 12, and a time alone
		/// gets the date 1/1/0001. Either part may be absent, but not both.
		/// </summary>
		internal static bool IsDateTime(string s, out object result)
		{
			result = new DateTime();
			if (string.IsNullOrEmpty(s)) return false;

			int index = 0;
			if (s[index] != '#') return false;
			index++;

			if (index >= s.Length) return false;
			while (index < s.Length && Char.IsWhiteSpace(s, index)) index++;
			if (index >= s.Length) return false;

			int month = 1;
			int day = 1;
			int year = 1;
			int hour = 12;
			int minute = 0;
			int second = 0;

			DateTimeResult dateResult = IsDate(s, ref index, ref month, ref day, ref year);
			if (dateResult == DateTimeResult.Fail) return false;

			// The closing '#' is still required, so running out of text right after the date
			// fails.
			if (index >= s.Length) return false;
			if (dateResult == DateTimeResult.Success)
			{
				while (index < s.Length && Char.IsWhiteSpace(s, index)) index++;
				if (index >= s.Length) return false;
			}

			DateTimeResult timeResult = IsTime(s, ref index, ref hour, ref minute, ref second);
			if (timeResult == DateTimeResult.Fail) return false;

			if (index >= s.Length) return false;
			if (dateResult == DateTimeResult.NonExistant && timeResult == DateTimeResult.NonExistant) return false;

			while (index < s.Length && Char.IsWhiteSpace(s, index)) index++;
			if (index >= s.Length) return false;

			if (s[index] != '#') return false;
			index++;
			if (index >= s.Length)
			{
				result = new DateTime(year, month, day, hour, minute, second);
				return true;
			}
			return false;
		}

		/// <summary>
		/// Outcome of IsDate and IsTime: Success means the part was parsed and index moved past it,
		/// NonExistant means the part is absent and index is rewound to where it started, Fail
		/// means the text began like that part but is malformed.
		/// </summary>
		private enum DateTimeResult
		{
			Success,
			NonExistant,
			Fail
		}

		/// <summary>
		/// Assumes a date is present when '/' or '-' appears within the next three characters, and
		/// that character becomes the only separator allowed, so "1/5-2020" fails. The month takes
		/// one or two digits in 1 to 12, the day one or two digits checked against DaysInMonth, and
		/// the year exactly four digits, so "2/29/2021" and "1/2/21" both fail. A first character
		/// that is not a digit means no date.
		/// </summary>
		private static DateTimeResult IsDate(string s, ref int index, ref int month, ref int day, ref int year)
		{
			//#month/day/year#
			//#month-day-year#

			//Check to see if this value could actually be a date:
			int start = index;
			bool nonExistant = false;
			char u = ' ';
			// IndexOf below examines three characters, so shorter remaining text is treated as
			// having no date rather than searched.
			if (s.Length - index < 3) nonExistant = true;
			else if (s.IndexOf('/', index, 3) == -1)
			{
				if (s.IndexOf('-', index, 3) == -1)
				{
					nonExistant = true;
				}
				else
				{
					u = '-';
				}
			}
			else
			{
				u = '/';
			}
			if (nonExistant)
			{
				index = start;
				month = 1;
				day = 1;
				year = 1;
				return DateTimeResult.NonExistant;
			}
			//OK, there is likely a date at the start of this: (but we can't be sure)
			int answer;
			if (ValidateDigit(s[index], DigitType.IntLiteral, out answer))
			{
				month = answer;
				index++;
				if (index >= s.Length) return DateTimeResult.Fail;

				if (ValidateDigit(s[index], DigitType.IntLiteral, out answer))
				{
					month *= 10;
					month += answer;
					index++;
					if (index >= s.Length) return DateTimeResult.Fail;
				}
			}
			else
			{
				index = start;
				month = 1;
				day = 1;
				year = 1;
				return DateTimeResult.NonExistant;
			}
			//We are actually expecting a date here, if it's not a date it's a Fail:
			if (s[index] != u || month < 1 || month > 12) return DateTimeResult.Fail;
			index++;
			if (index >= s.Length) return DateTimeResult.Fail;

			if (ValidateDigit(s[index], DigitType.IntLiteral, out answer))
			{
				day = answer;
				index++;
				if (index >= s.Length) return DateTimeResult.Fail;

				if (ValidateDigit(s[index], DigitType.IntLiteral, out answer))
				{
					day *= 10;
					day += answer;
					index++;
					if (index >= s.Length) return DateTimeResult.Fail;
				}
			}
			else
			{
				return DateTimeResult.Fail;
			}
			if (s[index] != u) return DateTimeResult.Fail;
			index++;
			if (index >= s.Length) return DateTimeResult.Fail;

			//Ok, now we have the last piece, which we can read in as much as the following code will allow.
			int digits = 0;
			// Stops after four digits so the next character can be whitespace or the closing '#';
			// fewer than four digits fails below.
			while (ValidateDigit(s[index], DigitType.IntLiteral, out answer))
			{
				if (digits == 0) year = answer;
				else
				{
					year *= 10;
					year += answer;
				}
				index++;
				digits++;
				if (digits == 4)
					break;
				if (index >= s.Length)
				{
					//This doesn't check for: #month/day# but if they keep it like this it'll work out later.
					return DateTimeResult.Fail;
				}
			}
			if (digits < 4 || year < 1 || day < 1 || day > DateTime.DaysInMonth(year, month))
			{
				return DateTimeResult.Fail;
			}
			return DateTimeResult.Success;
		}

		/// <summary>
		/// Reads an hour of one or two digits (0 to 23), then either AM/PM directly after it, as in
		/// "3PM", or ":mm" with optional ":ss", minutes and seconds in 0 to 59. After minutes or
		/// seconds whitespace may precede AM or PM; otherwise parsing stops at the first other
		/// character and the caller checks for '#'. A missing hour reports NonExistant with hour
		/// 12, minute 0 and second 0; any other character straight after the hour also reports
		/// NonExistant with index rewound to the hour digit, so the caller's closing '#' check then
		/// fails.
		/// </summary>
		private static DateTimeResult IsTime(string s, ref int index, ref int hour, ref int minute, ref int second)
		{
			int start = index;
			int answer;
			if (ValidateDigit(s[index], DigitType.IntLiteral, out answer))
			{
				hour = answer;
				index++;
				if (index >= s.Length) return DateTimeResult.Fail;

				if (ValidateDigit(s[index], DigitType.IntLiteral, out answer))
				{
					hour *= 10;
					hour += answer;
					index++;
					if (index >= s.Length) return DateTimeResult.Fail;
				}
			}
			else
			{
				//The time was not specified. So they hour is 12, minute 0 and second 0
				index = start;
				hour = 12;
				minute = 0;
				second = 0;
				return DateTimeResult.NonExistant;
			}
			if (hour < 0 || hour > 23) return DateTimeResult.Fail;

			//Note that if there is: 1PM, the times will not be left aligned:
			bool hasPM = false;
			if (s[index] != ':')
			{
				if (s[index] == 'p' || s[index] == 'P')
				{
					hasPM = true;
				}
				else if (s[index] != 'a' && s[index] != 'A')
				{
					//Error in the fields.

					index = start;
					hour = 1;
					minute = 1;
					second = 1;
					return DateTimeResult.NonExistant;
				}
				index++;
				if (index >= s.Length) return DateTimeResult.Fail;

				if (s[index] == 'm' || s[index] == 'M')
				{
					//Is the hour valid?
					if (hour > 12) return DateTimeResult.Fail;

					// 12AM becomes 0 and 12PM stays 12; 1PM becomes 13. Hours above 12 with AM or
					// PM are rejected.
					if (hasPM && hour < 12) hour = hour + 12;
					if (!hasPM && hour == 12) hour = 0;
					index++;

					if (index >= s.Length) return DateTimeResult.Fail;
				}
				else
				{
					return DateTimeResult.Fail;
				}

				return DateTimeResult.Success;
			}
			index++;
			if (index >= s.Length) return DateTimeResult.Fail;

			if (ValidateDigit(s[index], DigitType.IntLiteral, out answer))
			{
				minute = answer;
				index++;
				if (index >= s.Length) return DateTimeResult.Fail;

				if (ValidateDigit(s[index], DigitType.IntLiteral, out answer))
				{
					minute *= 10;
					minute += answer;
					index++;
					if (index >= s.Length) return DateTimeResult.Fail;
				}

				if (minute < 0 || minute >= 60) return DateTimeResult.Fail;

			}
			else
			{
				return DateTimeResult.Fail;
			}

			if (s[index] == ':')
			{
				index++;
				if (index >= s.Length) return DateTimeResult.Fail;

				if (ValidateDigit(s[index], DigitType.IntLiteral, out answer))
				{
					second = answer;
					index++;
					if (index >= s.Length) return DateTimeResult.Fail;

					if (ValidateDigit(s[index], DigitType.IntLiteral, out answer))
					{
						second *= 10;
						second += answer;
						index++;
						if (index >= s.Length) return DateTimeResult.Fail;
					}

					if (second < 0 || second >= 60) return DateTimeResult.Fail;
				}
				else
				{
					return DateTimeResult.Fail;
				}
			}

			while (index < s.Length && Char.IsWhiteSpace(s, index)) index++;
			// Text may not end here because the closing '#' is still expected after the time.
			if (index >= s.Length) return DateTimeResult.Fail;

			if (s[index] == 'p' || s[index] == 'P')
			{
				hasPM = true;
			}
			else if (s[index] != 'a' && s[index] != 'A')
			{
				//Or we're done..
				return DateTimeResult.Success;
			}
			index++;
			if (index >= s.Length) return DateTimeResult.Fail;

			if (s[index] == 'm' || s[index] == 'M')
			{
				//Is the hour valid?
				if (hour > 12) return DateTimeResult.Fail;

				if (hasPM && hour < 12) hour = hour + 12;
				if (!hasPM && hour == 12) hour = 0;
				index++;

				//We're done..
				return DateTimeResult.Success;
			}
			return DateTimeResult.Fail;
		}

		#endregion

		#region Doubles

		/// <summary>
		/// Parses digits with a decimal point, a signed exponent or a type suffix; plain digits
		/// with nothing after them return false so integers stay with IsInteger. Integer and
		/// fraction digits are accumulated separately as longs and combined as value + decimals /
		/// 10^decimalCount, e.g. "1.25" gives 1 + 25/100 and ".05" gives 5/100. The exponent needs
		/// an explicit sign, so "1e+2" gives 100 but "1e2" is rejected. Suffix F yields a float, D
		/// a decimal, R a double, and no suffix a double.
		/// </summary>
		internal static bool IsFloatingPointLiteral(string s, out object result)
		{
            
			result = null;
			long value = 0;
			long decimals = 0;
			long exponent = 0;

			if (string.IsNullOrEmpty(s)) return false;
			int index = 0;
			bool hasDecimal = false;

			if (s[index] == '.')
			{
				index++;
				hasDecimal = true;
			}


			if (s.Length <= index) return false;

			int decimalCount = 0;

			int answer = 0;
			if (!ValidateDigit(s[index], DigitType.IntLiteral, out answer))
			{
				return false;
			}
			if (hasDecimal)
			{
				decimals = answer;
			}
			else
			{
				value = answer;
			}
			index++;
			decimalCount++;

			while (index < s.Length && ValidateDigit(s[index], DigitType.IntLiteral, out answer))
			{
				if (hasDecimal)
				{
					decimals *= 10;
					decimals += answer;
				}
				else
				{
					value *= 10;
					value += answer;
				}
				index++;
				decimalCount++;
			}
			if (index >= s.Length)
			{
				if (hasDecimal)
				{
					result = decimals / Math.Pow(10, decimalCount);
					return true;
				}
				return false;
			}

			if (s[index] == '.')
			{
				// decimalCount also counted the integer digits, so it restarts here; otherwise
				// "12.5" would divide 5 by 1000 instead of 10.
				decimalCount = 0;
				// A second point, as in ".5.5", is rejected.
				if (hasDecimal) return false;
				index++;
				if (index >= s.Length) return false;
				hasDecimal = true;
				if (!ValidateDigit(s[index], DigitType.IntLiteral, out answer))
				{
					return false;
				}
				decimals = answer;
				decimalCount++;
				index++;

				while (index < s.Length && ValidateDigit(s[index], DigitType.IntLiteral, out answer))
				{
					decimals *= 10;
					decimals += answer;
					index++;
					decimalCount++;
				}
				if (index >= s.Length)
				{
					result = value + decimals / Math.Pow(10, decimalCount);
					return true;
				}
			}

			// Reached with or without a fraction, e.g. "2.5e-1" gives (2 + 5/10) * 10^-1 = 0.25.
			if (s[index] == 'e' || s[index] == 'E')
			{
				index++;
				if (index >= s.Length) return false;

				int eIsNeg = 1;
				if (s[index] == '-')
				{
					eIsNeg = -1;
					index++;
					if (index >= s.Length) return false;
				}
				else if (s[index] == '+')
				{
					index++;
					if (index >= s.Length) return false;
				}
				else
				{
					return false;
				}

				if (!ValidateDigit(s[index], DigitType.IntLiteral, out answer))
				{
					return false;
				}
				exponent = answer;
				index++;

				while (index < s.Length && ValidateDigit(s[index], DigitType.IntLiteral, out answer))
				{
					exponent *= 10;
					exponent += answer;
					index++;
				}

				exponent *= eIsNeg;

				if (index >= s.Length)
				{
					double total = value;
					if (decimals != 0)
					{
						total += decimals / Math.Pow(10, decimalCount);
					}
					result = total * Math.Pow(10, exponent);
					return true;
				}

			}

			// Suffixes apply after any earlier part, e.g. "1.5f" gives 1.5 as float and "2e+1d"
			// gives 20 as decimal.
			if (s[index] == 'f' || s[index] == 'F')
			{
				double total = value;
				if (decimals != 0)
				{
					total += decimals / Math.Pow(10, decimalCount);
				}
				result = Convert.ToSingle(total * Math.Pow(10, exponent));
				index++;
				if (index >= s.Length) return true;
			}

			if (s[index] == 'd' || s[index] == 'D')
			{
				double total = value;
				if (decimals != 0)
				{
					total += decimals / Math.Pow(10, decimalCount);
				}
				result = Convert.ToDecimal(total * Math.Pow(10, exponent));
				index++;
				if (index >= s.Length) return true;
			}

			if (s[index] == 'r' || s[index] == 'R')
			{
				index++;
				double total = value;
				if (decimals != 0)
				{
					total += decimals / Math.Pow(10, decimalCount);
				}
				result = total * Math.Pow(10, exponent);
				if (index >= s.Length) return true;
			}
			return false;
		}

		#endregion
		#region strings
		/// <summary>
		/// Reads a literal that opens and closes with a double quote, where a doubled quote inside
		/// stands for one quote character, e.g. the text "a""b" with its outer quotes gives a"b.
		/// Straight and curly quotes are interchangeable, and a lone quote followed by any other
		/// character, or empty text, returns false.
		/// </summary>
		internal static bool IsString(string s, out object result)
		{
			result = null;
			string actualString = string.Empty;

			int index = 0;
			if (s.Length <= index) return false;
			if (IsDoubleQuote(s[index]) == false) return false;
			index++;
			bool foundEnd = false;

			while (index < s.Length)
			{
				if (foundEnd)
				{
					if (IsDoubleQuote(s[index]))
					{
						foundEnd = false;
						actualString += s[index].ToString();
						index++;
					}
					else
						return false;
				}
				else
				{
					if (IsDoubleQuote(s[index]) == false)
					{
						foundEnd = false;
						actualString += s[index].ToString();
						index++;
					}
					else
					{
						foundEnd = true;
						index++;
					}
				}
			}

			if (foundEnd)
			{
				result = actualString;
				return true;
			}
			return false;
		}
		/// <summary>
		/// Treats the straight double quote and the left and right curly double quotes as the same
		/// delimiter.
		/// </summary>
		static bool IsDoubleQuote(char c)
		{
			if (c == '"' || c == '“' || c == '”')
				return true;
			return false;
		}
		#endregion
		#endregion Auxillary methods

		/// <summary>
		/// Compares only the stored values with object.Equals, ignoring result type, text and
		/// IsExpression; boxed values of different types differ, so an int 1 and a long 1 are not
		/// equal.
		/// </summary>
		public override bool Equals(ExpressionInfo expression)
		{
			var temp = expression as ConstantExpressionInfo;
			if ((object)temp == null) return false;

			return object.Equals(_constantResult, temp._constantResult);
		}

		/// <summary>
		/// Matches Equals by hashing only the value, combined with the per-type seed.
		/// </summary>
		public override int GetHashCode()
		{
			return HashSalt ^ (_constantResult != null ? _constantResult.GetHashCode() : 0);
		}

	}
}
