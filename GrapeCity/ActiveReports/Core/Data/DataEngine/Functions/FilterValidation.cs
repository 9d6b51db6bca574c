/*
 * Checks whether a filter's main expression or any of its value expressions uses something a
 * filter cannot evaluate at a given scope. Both checks walk each expression tree. They flag an
 * unqualified call to a listed function name, or an unqualified ReportItems identifier. Region
 * filters list every aggregate function name plus CumulativeTotal, while group filters list only
 * CumulativeTotal.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.Enterprise.Data.DataEngine.Aggregates;
using GrapeCity.Enterprise.Data.DataEngine.Definitions;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.Enterprise.Data.Expressions.Tools;
using ExpressionInfo = GrapeCity.Enterprise.Data.Expressions.ExpressionInfo;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    internal static class FilterValidation
    {
        private static readonly string[] UnsupportedFuncs = new[] { "CumulativeTotal" };

        /// <summary>
        /// Names are compared case-insensitively, so a call matches in any letter case.
        /// </summary>
        private static readonly HashSet<string> UnsupportedRegionFuncs =
            new HashSet<string>(
                AggregateFunctions.All.Select(a => AggregateFunctions.Name(a)).Concat(UnsupportedFuncs),
                StringComparer.OrdinalIgnoreCase);

        private static readonly HashSet<string> UnsupportedGroupFuncs =
            new HashSet<string>(UnsupportedFuncs, StringComparer.OrdinalIgnoreCase);

        public static bool IsInvalidForRegion(this Filter filter)
        {
            // The main expression is checked together with each value expression; one hit in any
            // of them makes the filter invalid.
            var exprs = new[] { filter.Expression }.Concat(filter.Values);
            return exprs.Any(a => ContainsUnsupported(a, UnsupportedRegionFuncs));
        }

        public static bool IsInvalidForGroup(this Filter filter)
        {
            var exprs = new[] { filter.Expression }.Concat(filter.Values);
            return exprs.Any(a => ContainsUnsupported(a, UnsupportedGroupFuncs));
        }

        private static bool ContainsUnsupported(ExpressionInfo a, HashSet<string> unsupportedFuncs)
        {
            return a.Flatten(x => x.Children()).Any(
                a0 =>
                {
                    FunctionExpressionInfo b0 = a0 as FunctionExpressionInfo;
                    // A function node with a Qualifier is never flagged, so only bare calls count.
                    // Any non-function node is tested as a ReportItems reference instead,
                    // whichever name set is passed.
                    return b0 != null
                        ? b0.Qualifier == null
                          && unsupportedFuncs.Contains(b0.MethodName)
                        : IsReportItemsReference(a0);
                });
        }

        private static bool IsReportItemsReference(ExpressionInfo a)
        {
            var func = a as IdentifierExpressionInfo;
            return func != null
                   && func.Qualifier == null
                   && String.Equals(func.Identifier, "ReportItems", StringComparison.OrdinalIgnoreCase);
        }
    }
}
