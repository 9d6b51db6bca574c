/*
 * Turns an expression string into tokens on demand. Each _nextToken call runs ReadToken from the
 * shared cursor _position and stores the result, which _token then returns. ReadToken skips
 * whitespace and looks at the code point under the cursor to choose a reader: quoted strings,
 * numbers, identifiers and keywords, or operators of one or two characters. Any character it does
 * not recognise becomes a one-character token of the kind at table entry 0. Once no input remains
 * it returns Token.EOF. _token returns null until _nextToken has been called once.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ExpressionLexer : ITokenReader
	{
		private readonly string _text;

		private readonly int _length;

		/// <summary>
		/// UTF-16 index into _text that every reader moves forward through Advance;
		/// ReadUnicodeEscape only peeks and puts it back where it started.
		/// </summary>
		private int _position;

		private IToken _current;

		public ExpressionLexer(string text)
		{
			_text = text;
			_length = text.Length;
			_position = 0;
			_current = null;
		}

		/// <summary>
		/// Returns the token from the last _nextToken call without reading further input.
		/// </summary>
		public IToken _token()
		{
			return _current;
		}

		public void _nextToken()
		{
			_current = ReadToken();
		}

		/// <summary>
		/// Takes a double because some step sizes come from GetDouble; the fraction is dropped
		/// before the cursor moves.
		/// </summary>
		private void Advance(double count)
		{
			_position += (int)count;
		}

		private bool HasMore()
		{
			if (0 <= _position)
			{
				return _position < _length;
			}
			return false;
		}

		/// <summary>
		/// Each loop pass either returns a token or, for whitespace, moves one unit forward and
		/// tries again, so runs of whitespace are skipped before the next token.
		/// </summary>
		private IToken ReadToken()
		{
			while (HasMore())
			{
				int code = CodePointAt(_position);
				// Token choice is based on how far the code lies above table entry 80; for
				// example, the ten consecutive offsets 15 through 24 all start a number.
				switch (code - EmbeddedArrays.GetInt(80))
				{
				case 1:
				case 6:
					return ReadString();
				case 15:
				case 16:
				case 17:
				case 18:
				case 19:
				case 20:
				case 21:
				case 22:
				case 23:
				case 24:
					return ReadNumber();
				case 13:
					Advance(1.0);
					return Token.Dot;
				case 31:
					Advance(1.0);
					return Token.At;
				case 7:
					Advance(1.0);
					return Token.OpenParen;
				case 8:
					Advance(1.0);
					return Token.CloseParen;
				case 10:
					Advance(1.0);
					return Token.Plus;
				case 12:
					Advance(1.0);
					return Token.Minus;
				case 9:
					Advance(1.0);
					return Token.Asterisk;
				case 14:
					Advance(1.0);
					return Token.Slash;
				case 0:
					// Two-character operators look ahead one unit without bounds checks, since
					// CharAt returns 0 past the end; a match moves the cursor by table entry 24,
					// otherwise by one.
					if (CharAt(_position + 1) == EmbeddedArrays.GetInt(83))
					{
						Advance(EmbeddedArrays.GetDouble(24));
						return Token.ExclamationEqual;
					}
					Advance(1.0);
					return Token.Exclamation;
				case 28:
					if (CharAt(_position + 1) == EmbeddedArrays.GetInt(83))
					{
						Advance(EmbeddedArrays.GetDouble(24));
						return Token.EqualEqual;
					}
					Advance(1.0);
					// A lone character here gets the same token kind (entry 0) as an unrecognised
					// character, with its text written out literally.
					return new Token((_TokenKind)EmbeddedArrays.GetInt(0), "=");
				case 29:
					if (CharAt(_position + 1) == EmbeddedArrays.GetInt(83))
					{
						Advance(EmbeddedArrays.GetDouble(24));
						return Token.GreaterThanEqual;
					}
					Advance(1.0);
					return Token.GreaterThan;
				case 27:
					if (CharAt(_position + 1) == EmbeddedArrays.GetInt(83))
					{
						Advance(EmbeddedArrays.GetDouble(24));
						return Token.LessThanEqual;
					}
					Advance(1.0);
					return Token.LessThan;
				case 5:
					if (CharAt(_position + 1) == EmbeddedArrays.GetInt(84))
					{
						Advance(EmbeddedArrays.GetDouble(24));
						return Token.AmpersandAmpersand;
					}
					Advance(1.0);
					return new Token((_TokenKind)EmbeddedArrays.GetInt(0), "&");
				case 30:
					Advance(1.0);
					return Token.Question;
				case 25:
					Advance(1.0);
					return Token.Colon;
				case 2:
				case 3:
				case 4:
				case 11:
				case 26:
					// These offsets fall through to the identifier and whitespace handling after
					// the switch.
					break;
				default:
					switch (code - EmbeddedArrays.GetInt(81))
					{
					case 0:
						Advance(1.0);
						return Token.OpenBracket;
					case 2:
						Advance(1.0);
						return Token.CloseBracket;
					case 1:
						{
							// An escape that decodes to a valid identifier start begins an
							// identifier; otherwise only one unit is consumed and the token text
							// shown here is returned.
							int escaped = ReadUnicodeEscape();
							if (escaped >= 0 && IsIdentifierStart(escaped))
							{
								int start = _position;
								// The cursor is moved here because ReadUnicodeEscape restores
								// _position after peeking.
								Advance(EmbeddedArrays.GetDouble(49));
								ReadIdentifierRest();
								// The token holds the raw source slice, escape sequences included,
								// so a keyword written with an escape is not recognised as a
								// keyword.
								string text = StringUtil.substring(_text, start, _position);
								return CreateWordToken(text);
							}
							Advance(1.0);
							return new Token((_TokenKind)EmbeddedArrays.GetInt(0), "||");
						}
					}
					if (code == EmbeddedArrays.GetInt(82))
					{
						if (CharAt(_position + 1) == EmbeddedArrays.GetInt(82))
						{
							Advance(EmbeddedArrays.GetDouble(24));
							return Token.BarBar;
						}
						Advance(1.0);
						return new Token((_TokenKind)EmbeddedArrays.GetInt(0), "|");
					}
					break;
				}
				// Codes not handled above are tried as an identifier start. Failing that, any code
				// that is not whitespace becomes a one-code-point token, and whitespace moves the
				// cursor forward one unit.
				IToken word = ReadIdentifier(code);
				if (word != null)
				{
					return word;
				}
				if (!IsWhitespace(code))
				{
					Advance(CharCount(code));
					return new Token((_TokenKind)EmbeddedArrays.GetInt(0), StringUtils.fromCodePoint(code));
				}
				Advance(1.0);
			}
			return Token.EOF;
		}

		/// <summary>
		/// Returns null without moving the cursor, which lets ReadToken go on to its whitespace
		/// check.
		/// </summary>
		private IToken ReadIdentifier(int code)
		{
			if (IsIdentifierStart(code))
			{
				int start = _position;
				Advance(CharCount(code));
				ReadIdentifierRest();
				string text = StringUtil.substring(_text, start, _position);
				return CreateWordToken(text);
			}
			return null;
		}

		/// <summary>
		/// Consumes identifier characters, and escapes introduced by the table entry 85 character
		/// whose decoded value is a valid identifier character. It stops, leaving the cursor in
		/// place, at the first character or escape that fails.
		/// </summary>
		private string ReadIdentifierRest()
		{
			string text = "";
			int start = _position;
			while (HasMore())
			{
				int code = CodePointAt(_position);
				if (IsIdentifierPart(code))
				{
					Advance(CharCount(code));
					continue;
				}
				if (code != EmbeddedArrays.GetInt(85))
				{
					break;
				}
				code = ReadUnicodeEscape();
				if (0 > code || !IsIdentifierPart(code))
				{
					break;
				}
				Advance(EmbeddedArrays.GetDouble(49));
				// The source is appended in consecutive chunks that touch each other, so the
				// combined text always equals the raw slice from the first start to the cursor.
				text += StringUtil.substring(_text, start, _position);
				start = _position;
			}
			text += StringUtil.substring(_text, start, _position);
			return text;
		}

		/// <summary>
		/// Only exact, case-sensitive matches become keyword tokens; every other word becomes a
		/// token of kind entry 18 carrying its text.
		/// </summary>
		private IToken CreateWordToken(string text)
		{
			if (text == "true")
			{
				return Token.True;
			}
			if (text == "false")
			{
				return Token.False;
			}
			if (text == "null")
			{
				return Token.Null;
			}
			return new Token((_TokenKind)EmbeddedArrays.GetInt(18), text);
		}

		/// <summary>
		/// Reads digits, then an optional part starting with the entry 86 character, then an
		/// optional exponent marker (entry 87 or 88) with an optional sign (entry 89 or 90). Digits
		/// after either marker are optional. The token of kind entry 24 keeps the raw text
		/// unconverted.
		/// </summary>
		private IToken ReadNumber()
		{
			int start = _position;
			ReadDigits();
			if (CharAt(_position) == EmbeddedArrays.GetInt(86))
			{
				Advance(1.0);
				ReadDigits();
			}
			if (CharAt(_position) == EmbeddedArrays.GetInt(87) || CharAt(_position) == EmbeddedArrays.GetInt(88))
			{
				Advance(1.0);
				if (CharAt(_position) == EmbeddedArrays.GetInt(89) || CharAt(_position) == EmbeddedArrays.GetInt(90))
				{
					Advance(1.0);
				}
				ReadDigits();
			}
			return new Token((_TokenKind)EmbeddedArrays.GetInt(24), StringUtil.substring(_text, start, _position));
		}

		private string ReadDigits()
		{
			int start = _position;
			while (true)
			{
				int code = CharAt(_position);
				if (!IsDigit(code))
				{
					break;
				}
				Advance(1.0);
			}
			return StringUtil.substring(_text, start, _position);
		}

		/// <summary>
		/// Only the quote character that opened the string closes it. An escape character followed
		/// by a second escape character or by the quote is skipped as a pair, so that quote does
		/// not end the string. The returned text is the raw content with its escapes left in.
		/// </summary>
		private IToken ReadString()
		{
			string text = null;
			int quote = CharAt(_position);
			Advance(1.0);
			int start = _position;
			while (HasMore())
			{
				int code = CharAt(_position);
				if (code == quote)
				{
					text = StringUtil.substring(_text, start, _position);
					Advance(1.0);
					break;
				}
				if (code == EmbeddedArrays.GetInt(85))
				{
					int next = CharAt(_position + 1);
					if (next == EmbeddedArrays.GetInt(85) || next == quote)
					{
						Advance(EmbeddedArrays.GetDouble(24));
						continue;
					}
				}
				Advance(1.0);
			}
			// When the end of input comes before the closing quote, everything up to the end is
			// consumed and a plain double-quote token is returned, whichever quote opened the
			// string.
			if (text == null)
			{
				return new Token((_TokenKind)EmbeddedArrays.GetInt(0), "\"");
			}
			return new Token((_TokenKind)EmbeddedArrays.GetInt(17), text);
		}

		/// <summary>
		/// Peeks at an escape and decodes it. It needs at least table entry 24 units ahead and the
		/// entry 91 character next, then takes exactly GetDouble(32) hex digits and parses them in
		/// radix entry 30. It returns -1 when there are too few digits or the format does not
		/// match.
		/// </summary>
		private int ReadUnicodeEscape()
		{
			if (_position + EmbeddedArrays.GetInt(24) < _length)
			{
				if (CharAt(_position + 1) == EmbeddedArrays.GetInt(91))
				{
					int start = _position;
					Advance(EmbeddedArrays.GetDouble(24));
					string digits = ReadHexDigits(EmbeddedArrays.GetDouble(32), false);
					int result;
					if (digits != null && digits != "")
					{
						result = (int)NumberUtil.parseInt(digits, EmbeddedArrays.GetInt(30));
					}
					else
					{
						result = -1;
					}
					_position = start;
					return result;
				}
			}
			return -1;
		}

		/// <summary>
		/// Accepts codes in three ranges and shifts those in the first range by table entry 49
		/// before storing them. If it collects fewer than count digits it returns an empty string,
		/// which ReadUnicodeEscape treats as failure.
		/// </summary>
		private string ReadHexDigits(double count, bool unbounded)
		{
			List<int> digits = new List<int>();
			while (digits.Count < count || unbounded)
			{
				int code = CharAt(_position);
				if (code >= EmbeddedArrays.GetInt(92) && code <= EmbeddedArrays.GetInt(93))
				{
					code += EmbeddedArrays.GetInt(49);
				}
				else if ((code < EmbeddedArrays.GetInt(94) || code > EmbeddedArrays.GetInt(95)) && (code < EmbeddedArrays.GetInt(96) || code > EmbeddedArrays.GetInt(97)))
				{
					break;
				}
				ArrayExtensions.Append(digits, new int[] { code });
				Advance(1.0);
			}
			if (digits.Count < count)
			{
				digits = new List<int>();
			}
			return StringUtils.fromCharCode(ArrayExtensions.toArray<int>(digits));
		}

		/// <summary>
		/// Returns the number of UTF-16 units to step over for a code: entry 2 for codes at or
		/// above entry 25, the offset CodePointAt adds when it joins a pair, and 1 for all other
		/// codes.
		/// </summary>
		private int CharCount(int code)
		{
			if (code >= EmbeddedArrays.GetInt(25))
			{
				return EmbeddedArrays.GetInt(2);
			}
			return 1;
		}

		/// <summary>
		/// Returns 0 outside the text, so lookahead such as _position + 1 never throws at the end
		/// of input.
		/// </summary>
		private int CharAt(int index)
		{
			string text = _text;
			if (index < 0)
			{
				return 0;
			}
			if (index < text.Length)
			{
				return StringUtil.charCodeAt(text, index);
			}
			return 0;
		}

		/// <summary>
		/// Joins a high unit in [entry 11, entry 98] with a following low unit in [entry 99, entry
		/// 12] as (high - e11) * e100 + low - e99 + e25. A unit without a valid partner is returned
		/// on its own, and an index outside the text gives 0.
		/// </summary>
		private int CodePointAt(int index)
		{
			string text = _text;
			int length = text.Length;
			if (index < 0 || index >= length)
			{
				return 0;
			}
			int high = StringUtil.charCodeAt(text, index);
			if (EmbeddedArrays.GetInt(11) > high || high > EmbeddedArrays.GetInt(98) || length <= index + 1)
			{
				return high;
			}
			int low = StringUtil.charCodeAt(text, index + 1);
			if (EmbeddedArrays.GetInt(99) > low || low > EmbeddedArrays.GetInt(12))
			{
				return high;
			}
			return (high - EmbeddedArrays.GetInt(11)) * EmbeddedArrays.GetInt(100) + low - EmbeddedArrays.GetInt(99) + EmbeddedArrays.GetInt(25);
		}

		/// <summary>
		/// Matches fourteen single codes, one range and one final code.
		/// </summary>
		private bool IsWhitespace(int code)
		{
			if (code == EmbeddedArrays.GetInt(49)
				|| code == EmbeddedArrays.GetInt(57)
				|| code == EmbeddedArrays.GetInt(59)
				|| code == EmbeddedArrays.GetInt(111)
				|| code == EmbeddedArrays.GetInt(108)
				|| code == EmbeddedArrays.GetInt(102)
				|| code == EmbeddedArrays.GetInt(58)
				|| code == EmbeddedArrays.GetInt(103)
				|| code == EmbeddedArrays.GetInt(101)
				|| code == EmbeddedArrays.GetInt(106)
				|| code == EmbeddedArrays.GetInt(109)
				|| code == EmbeddedArrays.GetInt(6)
				|| code == EmbeddedArrays.GetInt(107)
				|| code == EmbeddedArrays.GetInt(110))
			{
				return true;
			}
			if (code >= EmbeddedArrays.GetInt(104) && code <= EmbeddedArrays.GetInt(105))
			{
				return true;
			}
			return code == EmbeddedArrays.GetInt(112);
		}

		private bool IsDigit(int code)
		{
			if (code >= EmbeddedArrays.GetInt(94))
			{
				return code <= EmbeddedArrays.GetInt(95);
			}
			return false;
		}

		private bool IsIdentifierStart(int code)
		{
			if (code >= EmbeddedArrays.GetInt(92) && code <= EmbeddedArrays.GetInt(113))
			{
				return true;
			}
			if (code >= EmbeddedArrays.GetInt(96) && code <= EmbeddedArrays.GetInt(29))
			{
				return true;
			}
			return code == EmbeddedArrays.GetInt(114);
		}

		/// <summary>
		/// Accepts the same codes as IsIdentifierStart plus the IsDigit range, so digits may follow
		/// the first character of an identifier but cannot start one.
		/// </summary>
		private bool IsIdentifierPart(int code)
		{
			if (code >= EmbeddedArrays.GetInt(92) && code <= EmbeddedArrays.GetInt(113))
			{
				return true;
			}
			if (code >= EmbeddedArrays.GetInt(96) && code <= EmbeddedArrays.GetInt(29))
			{
				return true;
			}
			if (code >= EmbeddedArrays.GetInt(94) && code <= EmbeddedArrays.GetInt(95))
			{
				return true;
			}
			return code == EmbeddedArrays.GetInt(114);
		}
	}
}
