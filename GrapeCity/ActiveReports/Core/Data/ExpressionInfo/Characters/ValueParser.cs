/*
 * Converts raw text or an expression's stored value into a typed object: strings become booleans
 * when they spell one, while expressions are converted according to their declared ResultType.
 */
using System;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters
{
	internal static class ValueParser
	{
		public static object Parse(string s)
		{
			// The match ignores case, so "TRUE" returns true, but "yes" or null is returned
			// unchanged.
			if (string.Equals(s, bool.FalseString, StringComparison.OrdinalIgnoreCase))
			{
				return false;
			}
			if (string.Equals(s, bool.TrueString, StringComparison.OrdinalIgnoreCase))
			{
				return true;
			}

			return s;

		}
		public static object Parse(GrapeCity.Enterprise.Data.Expressions.ExpressionInfo expression)
		{
			var type = expression.ResultType;
			switch (type)
			{
				case ExpressionResultType.Integer:
					// Conversion failures from Convert propagate to the caller uncaught.
					return Convert.ToInt32(expression.Expression);
				case ExpressionResultType.DateTime:
					return Convert.ToDateTime(expression.Expression);
				case ExpressionResultType.Float:
					return Convert.ToSingle(expression.Expression);
				case ExpressionResultType.Boolean:
					return Convert.ToBoolean(expression.Expression);
				// Any unlisted result type is returned as text.
				default:
					return Convert.ToString(expression.Expression);
			}
		}
	}
}
