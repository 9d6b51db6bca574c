/*
 * Wraps CharUnicodeInfo.GetUnicodeCategory as an extension method on char.
 */
using System.Globalization;

namespace GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters
{
	static class CharExtensions
	{
		public static UnicodeCategory GetUnicodeCategory(this char ch)
		{
			return CharUnicodeInfo.GetUnicodeCategory(ch);
		}
	}
}
