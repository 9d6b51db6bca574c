using System.Linq;
using System.Text.RegularExpressions;
using GrapeCity.Enterprise.Data.DataEngine.Expressions;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Rendering
{
	/// <summary>
	/// Defines extra methods for the ExpressionInfo class.
	/// </summary>
	public static class ExpressionInfoExtensions
	{
		/// <summary>
		/// Returns the display name for the expression.
		/// </summary>
		/// <param name="exp">The expression to get display name for.</param>
		/// <remarks>
		/// Normally, the display name of an expression is a field name it refers to.
		/// If the expression refers to an aggregate over a field then display
		/// name is defined as FieldName + (AggregateFunction).
		/// The Regex processing simply converts the name to a more user friendly
		/// manner, i.e. 'salesRevenue' becomes 'sales Revenue'.
		/// </remarks>
		public static string GetDisplayName(this ExpressionInfo exp)
		{
			// An empty expression still needs a series name, so a fixed placeholder is returned.
			if (exp.IsEmptyString)
			{
				return "stubField";
			}

			var fieldName = exp.GetFieldName();
			if (!string.IsNullOrEmpty(fieldName))
			{
				// A space goes before each capital that follows a character other than a capital
				// or a space, so "salesRevenue" becomes "sales Revenue" while "ID" stays as it is.
				return Regex.Replace(fieldName, @"([^A-Z ])([A-Z])", "$1 $2", RegexOptions.Compiled).Trim();
			}

			// Only an aggregate whose first child is a plain field gets the "Field (Function)"
			// form; for example Sum over "unitPrice" gives "unit Price (Sum)".
			var aggFunc = exp.GetAggregateFunction();
			if (aggFunc != GrapeCity.Enterprise.Data.DataEngine.Aggregates.AggregateFunction.Invalid)
			{
				var child = exp.Children().FirstOrDefault();
				var childFieldName = child?.GetFieldName();
				if (!string.IsNullOrEmpty(childFieldName))
				{
					childFieldName = Regex.Replace(childFieldName, @"([^A-Z ])([A-Z])", "$1 $2", RegexOptions.Compiled).Trim();
					return string.Format("{0} ({1})", childFieldName, aggFunc);
				}
			}

			// Anything else falls back to the raw expression text.
			return exp.Expression;
		}
	}
}
