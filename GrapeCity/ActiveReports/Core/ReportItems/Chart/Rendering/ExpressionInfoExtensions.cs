/*
 * Builds a readable name for an expression. A field reference gives its field name split at
 * camel-case boundaries. An aggregate over a field gives that name followed by the function in
 * parentheses. Anything else returns the raw expression text.
 */
using System;
using System.Linq;
using System.Text.RegularExpressions;
using GrapeCity.Enterprise.Data.DataEngine.Aggregates;
using GrapeCity.Enterprise.Data.DataEngine.Expressions;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Rendering
{
    /// <summary>
    /// Extensions methods for expression info.
    /// </summary>
    public static class ExpressionInfoExtensions
    {
        /// <summary>
        /// This matches a character that is neither an uppercase letter nor a space, followed by an
        /// uppercase letter, and the replacement puts a space between them; e.g. "UnitPrice"
        /// becomes "Unit Price", while "ID" is left unchanged.
        /// </summary>
        private static readonly Regex CamelCaseBoundary =
            new Regex("([^A-Z ])([A-Z])", RegexOptions.Compiled);

        /// <summary>
        /// Returns display name for expression info.
        /// </summary>
        /// <param name="exp">The expression info.</param>
        public static string GetDisplayName(this ExpressionInfo exp)
        {
            if (exp.IsEmptyString)
                return "stubField";

            var fieldName = exp.GetFieldName();
            if (!string.IsNullOrEmpty(fieldName)) // <Fields!Data.Value => Data Value>
                return CamelCaseBoundary.Replace(fieldName, "$1 $2").Trim();

            var aggFunc = exp.GetAggregateFunction();
            if (aggFunc != AggregateFunction.None)
            {
                // Only the first child is checked; an aggregate over field UnitPrice gives "Unit
                // Price (" plus the function name and ")".
                var child = exp.Children().FirstOrDefault();
                var childFieldName = child?.GetFieldName();
                if (!string.IsNullOrEmpty(childFieldName))
                {
                    childFieldName = CamelCaseBoundary.Replace(childFieldName, "$1 $2").Trim();
                    return $"{childFieldName} ({aggFunc})";
                }
            }

            // This is the fallback for non-field expressions and for aggregates whose first child
            // is not a field.
            return exp.Expression;
        }
    }
}
