/*
 * Rewrites report expressions so that aggregate calls are replaced by references into per-scope
 * aggregate lists. RequestExpression is the entry point. It passes through constant or empty
 * expressions and anything referencing Slicers, wraps aggregate-free expressions as First, and
 * hands the rest to RequestExpressionComplex. That method walks function, compound and cast nodes
 * and calls back into RequestExpression for their children. Aggregates are registered through the
 * RequestAggregate extension, which picks the owning scope and emits GetAggregate or
 * GetRegionAggregate text built from the value InsertAggregate returns. Every insertion changes a
 * scope's aggregate list, so the numbers in the emitted text depend on call order.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Text;
using GrapeCity.Enterprise.Data.DataEngine;
using GrapeCity.Enterprise.Data.DataEngine.Aggregates;
using GrapeCity.Enterprise.Data.DataEngine.DataProcessing.Preprocessing;
using GrapeCity.Enterprise.Data.DataEngine.Definitions;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.Enterprise.Data.Expressions.Tools;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    internal static class AggregateRewriter
    {
        /// <summary>
        /// Used both to match the method name case-insensitively and in trace messages.
        /// </summary>
        private static string CrossAggregateFnName = "CrossAggregate";
        /// <summary>
        /// Names counted as aggregate-like by IsSimpleAggregate in addition to the names in
        /// AggregateFunctions.Lookup; matching ignores case.
        /// </summary>
        private static HashSet<string> _aggregateFunctions = new HashSet<string>(StringComparer.InvariantCultureIgnoreCase)
        {
            "Level", "RunningValue", "RowNumber", "GroupIndex", "Previous", "CrossAggregate"
        };
        /// <summary>
        /// Argument 0 is the expression, 1 the constant aggregate function name, 2 the detail
        /// (column) scope name and 3 the group (row) scope name. If either resolved scope is the
        /// tablix itself, or both are the nearest scopes, the call becomes an ordinary aggregate.
        /// Otherwise it becomes a GetCrossAggregate call that addresses two cross scopes by index
        /// and step.
        /// </summary>
        private static ExpressionInfo CreateCrossAggregateFnCall(AggregateScope scope, FunctionExpressionInfo fn)
        {
            // Fewer than four arguments yields Nothing; extra arguments beyond four are accepted
            // and ignored.
            if (fn.Arguments.Length < 4)
            {
                Trace.TraceError(string.Format("The {0} function must be invoked with 4 arguments but invoked with {1}: {2}",
                    CrossAggregateFnName, fn.Arguments.Length, fn));
                return NothingExpressionInfo.Create();
            }
            var crossFnName = fn.Arguments[1].EvalConstString();
            var expr = fn.Arguments[0].Expression;
            var detailScopeName = AggregateHelper.EvalScopeName(fn.Arguments[2]);
            var groupScopeName = AggregateHelper.EvalScopeName(fn.Arguments[3]);
            // The group search starts at scope.Parent and the detail search at scope.Column, so
            // step 0 means the immediate parent or column scope; each further hop up the Parent
            // chain adds one.
            var crossAggregateScope = FindScopeByName(scope.Parent, groupScopeName, out var crossAggregateScopeStep);
            var detailAggregateScope = FindScopeByName(scope.Column, detailScopeName, out var detailAggregateScopeStep);

            if (crossAggregateScope == null || detailAggregateScope == null)
            {
                Trace.TraceError(string.Format("Invalid scope specified for the {0} function: {1}", CrossAggregateFnName, fn));
                return NothingExpressionInfo.Create();
            }

            // A group scope that is the tablix region covers all rows, so only the detail scope
            // name is kept, giving text such as "=Sum(<expr>, <detailScope>)".
            if (crossAggregateScope.Region is Tablix)
            {
                return CreateAggregate($"={crossFnName}({expr}, {detailScopeName})");
            }
            if (detailAggregateScope.Region is Tablix)
            {
                return CreateAggregate($"={crossFnName}({expr}, {groupScopeName})");
            }
            // Both scopes are the nearest ones, so the plain aggregate in the current scope
            // already has the intended extent.
            if (crossAggregateScopeStep == 0 && detailAggregateScopeStep == 0)
            {
                return CreateAggregate($"={crossFnName}({expr})");
            }

            // Without cross scopes on both sides the result is an empty string expression, not
            // Nothing.
            if (crossAggregateScope.CrossScope == null || detailAggregateScope.CrossScope == null)
                return ExpressionInfo.EmptyString;
            // The aggregate goes into the cross scope of the side that is not at step 0. Example:
            // group step 1 with cross index 2, detail step 0 with cross index 5, and inserted
            // aggregate 0 give "=GetCrossAggregate(2,1,5,0,0)".
            int aggrIndex = (crossAggregateScopeStep == 0 ? detailAggregateScope : crossAggregateScope).CrossScope
                .RequestAggregate((FunctionExpressionInfo)(ExpressionInfo)$"={crossFnName}({expr})");
            return (ExpressionInfo)($"=GetCrossAggregate" + string.Format("({0},{1},{2},{3},{4})",
                crossAggregateScope.CrossScope.Index, crossAggregateScopeStep,
                detailAggregateScope.CrossScope.Index, detailAggregateScopeStep,
                aggrIndex));

            // Parses the built text as a function call; if it is not a recognized aggregate the
            // result is an empty string, otherwise it is registered in the current scope.
            ExpressionInfo CreateAggregate(string text)
            {
                var aggregateInfo = AggregateHelper.Describe((FunctionExpressionInfo)(ExpressionInfo)text);
                if (aggregateInfo == null)
                    return ExpressionInfo.EmptyString;
                return scope.RequestAggregate(aggregateInfo);
            }
        }

        /// <summary>
        /// Starts at the given scope itself and climbs Parent links, matching names ignoring case.
        /// A null start returns null with step 0; a name not found returns null with step equal to
        /// the number of scopes visited.
        /// </summary>
        private static AggregateScope FindScopeByName(AggregateScope scope, string name, out int step)
        {
            step = 0;
            while (scope != null && !scope.Name.Equals(name, StringComparison.OrdinalIgnoreCase))
            {
                scope = scope.Parent;
                step++;
            }
            return scope;
        }

        /// <summary>
        /// Requests expression. Works the same as Request for non Aggregate expressions.
        /// Replaces aggregate functions with aggregate references. 
        /// </summary>
        /// <param name="expr">The expression to request.</param>
        /// <returns>The final expression with aggregates replaced with references.</returns>
        public static ExpressionInfo RequestExpression(AggregateScope scope, ExpressionInfo expr)
        {
            // Constants and empty expressions need no rewriting and are returned as given.
            if (expr.IsNullOrEmpty() || expr.IsConstant)
                return expr;
            var identifier = expr as IdentifierExpressionInfo;
            // Expressions that touch Slicers, directly or through an identifier's qualifier, are
            // left for evaluation elsewhere and never turned into aggregates.
            if (identifier != null && identifier.Qualifier.FindReference("Slicers") != null)
                return expr;
            if (expr.FindReference("Slicers") != null)
                return expr;
            // IsSimpleAggregate is true only when no node is aggregate-like, so an expression such
            // as a bare field reference becomes First(expr) registered in this scope.
            if (!IsSimpleAggregate(expr, false, scope))
                return RequestExpressionComplex(scope, expr);
            var aggregateInfo = AggregateInfo.First(expr);
            return scope.RequestAggregate(aggregateInfo);
        }

        /// <summary>
        /// Rewrites expressions that contain aggregate-like nodes, recursing through
        /// RequestExpression for nested parts.
        /// </summary>
        private static ExpressionInfo RequestExpressionComplex(AggregateScope scope, ExpressionInfo expr)
        {
            if (scope != null)
            {
                // If the scope maps the whole expression to an aggregate function, that aggregate
                // over the expression is registered under the scope's own name.
                var aggregateFunction = scope.ResolveAggregateFunction(expr);
                if (aggregateFunction != AggregateDataProviderExtension.NoAggregate)
                    return
                        scope.RequestAggregate(new AggregateInfo(aggregateFunction, new[] { expr }, scope.Name,
                            false, false));
            }

            var function = expr as FunctionExpressionInfo;
            if ((ExpressionInfo)function != null)
            {
                // Only unqualified calls get special handling; qualified calls are rebuilt below
                // with their qualifier and arguments rewritten.
                if (function.Qualifier == null)
                {
                    // For First(x) where the scope maps x to an aggregate function, that aggregate
                    // of x is registered instead of First.
                    if (string.Equals(function.MethodName, "First", StringComparison.OrdinalIgnoreCase) && scope != null)
                    {
                        var expr0 = function.Arguments.FirstOrDefault();
                        if (expr0 != null)
                        {
                            var aggregateFunction = scope.ResolveAggregateFunction(expr0);
                            if (aggregateFunction != AggregateDataProviderExtension.NoAggregate)
                                return
                                    scope.RequestAggregate(new AggregateInfo(aggregateFunction, new[] { expr0 }, scope.Name,
                                        false, false));
                        }
                    }

                    var aggregateInfo = AggregateHelper.Describe(function);
                    if (aggregateInfo != null)
                    {
                        // In a detail scope, an aggregate without a scope is rebound to the
                        // nearest named ancestor, skipping unnamed ones. Example: Sum(x) in a
                        // detail under an unnamed scope under group "G1" becomes Sum scoped to
                        // "G1". If no ancestor is named, the aggregate stays unscoped.
                        if (scope.IsDetail && !aggregateInfo.IsScopeSpecified && scope.Parent != null)
                        {
                            var p = scope.Parent;
                            while (p != null && string.IsNullOrEmpty(p.Name))
                            {
                                p = p.Parent;
                            }

                            if (p != null && !string.IsNullOrEmpty(p.Name))
                                aggregateInfo = new AggregateInfo(aggregateInfo.Func, aggregateInfo.Arguments,
                                    p.Name, false, aggregateInfo.IsRecursive);
                        }

                        return scope.RequestAggregate(aggregateInfo);
                    }

                    // The name checks below are reached only when Describe did not recognize the
                    // call as an ordinary aggregate.
                    if (string.Equals(function.MethodName, "Previous", StringComparison.OrdinalIgnoreCase))
                        return PreviousRewriter.RequestPrevious(scope, function);

                    if (string.Equals(function.MethodName, "Level", StringComparison.OrdinalIgnoreCase))
                    {
                        var scopeName = AggregateHelper.EvalScopeName(function.Arguments.FirstOrDefault());
                        return CreateLevelFnCall(scope, scopeName);
                    }

                    // RunningValue calls whose arguments cannot be described yield Nothing.
                    if (string.Equals(function.MethodName, "RunningValue", StringComparison.OrdinalIgnoreCase))
                    {
                        aggregateInfo = AggregateHelper.DescribeRunningValue(function);
                        if (!(aggregateInfo != null))
                            return NothingExpressionInfo.Create();

                        return RunningValueRewriter.RequestRunningValue(scope, aggregateInfo);
                    }


                    if (string.Equals(function.MethodName, "GroupIndex", StringComparison.OrdinalIgnoreCase))
                    {
                        var fnArgs = function.Arguments.ToList();
                        // With no argument, GroupIndex refers to the current scope's own name.
                        var scopeName = fnArgs.Count > 0 ? AggregateHelper.EvalScopeName(fnArgs[0]) : scope.Name;
                        return CreateGroupIndexFnCall(scope, scopeName);
                    }

                    if (string.Equals(function.MethodName, CrossAggregateFnName, StringComparison.OrdinalIgnoreCase))
                    {
                        return CreateCrossAggregateFnCall(scope, function);
                    }

                    if (string.Equals(function.MethodName, "RowNumber", StringComparison.OrdinalIgnoreCase))
                    {
                        // RowNumber is described as a running aggregate and shares the
                        // RunningValue path.
                        var ri = AggregateHelper.DescribeRowNumber(function);
                        return RunningValueRewriter.RequestRunningValue(scope, ri);
                    }
                }

                // Identifier qualifiers are kept as they are. Every argument goes through
                // RequestExpression, so aggregates nested in ordinary calls are replaced one by
                // one.
                var qualifier = function.Qualifier is IdentifierExpressionInfo ? function.Qualifier : RequestExpression(scope, function.Qualifier);
                var args = Array.ConvertAll(function.Arguments, e => RequestExpression(scope, e));
                return new FunctionExpressionInfo("", expr.ResultType, qualifier, function.MethodName, args);
            }

            var compound = expr as CompoundExpressionInfo;
            if ((ExpressionInfo)compound != null)
            {
                // Both operands are rewritten independently and the operator is kept.
                var exprLeft = RequestExpression(scope, compound.InfoLeft);
                var exprRight = RequestExpression(scope, compound.InfoRight);

                return new CompoundExpressionInfo("", expr.ResultType, exprLeft, exprRight, compound.OperatorType);
            }

            var cast = expr as IntrinsicCastExpressionInfo;
            if ((ExpressionInfo)cast != null)
            {
                var exprValue = RequestExpression(scope, cast.Value);
                return new IntrinsicCastExpressionInfo("", exprValue, expr.ResultType, cast.IntrinsicType);
            }

            // Any other node kind is returned unchanged.
            return expr;
        }

        /// <summary>
        /// Creates aggregate and returns a reference to it.
        /// </summary>
        private static ExpressionInfo RequestAggregate(this AggregateScope scope, AggregateInfo agg)
        {
            // An aggregate without a scope is stored in the current scope with no offsets, giving
            // "=GetAggregate(n)".
            if (!agg.IsScopeSpecified)
                return CreateAggregateRefExpression(agg, scope);

            // A Nothing scope targets the nearest ancestor whose region is a DataSet, using the
            // row value from the resolver and column 0. If none is found, the current scope is
            // used.
            if (agg.IsNothingScope)
            {
                var ret = scope.ResolveScope(p => p.Region is DataSet, (p, r) => CreateAggregateRefExpression(agg, p, r, 0));
                return ret ?? CreateAggregateRef(scope, agg);
            }

            // A named scope is tried first as a group scope, then as a data region name through
            // GetRegionAggregate, and finally falls back to the current scope.
            var exprByScope = scope.ResolveScope(agg.ScopeName, (p, r, c) => CreateAggregateRefExpression(agg, p, r, c));
            if (exprByScope != null)
                return exprByScope;

            var exprByRegionScope = scope.ResolveRegionScope(agg.ScopeName,
                (p, r, c) => (ExpressionInfo)string.Format("=GetRegionAggregate({0}, {1}, {2})", p.InsertAggregate(agg), r, c));
            return exprByRegionScope ?? CreateAggregateRef(scope, agg);
        }

        /// <summary>
        /// The scope name and recursive flag are stripped before insertion, so the stored aggregate
        /// keeps only function and arguments; the recursive flag becomes the third argument
        /// instead. Trailing zeros are dropped but interior ones kept. Examples with stored value
        /// 3: (0,0,0) gives "=GetAggregate(3)", (2,0,0) gives "=GetAggregate(3,2)", and (0,0,1)
        /// gives "=GetAggregate(3,0,0,1)".
        /// </summary>
        private static ExpressionInfo CreateAggregateRefExpression(AggregateInfo aggregateInfo, AggregateScope scope, int r = 0, int c = 0)
        {
            var isRecursive = aggregateInfo.IsRecursive ? 1 : 0;
            aggregateInfo = new AggregateInfo(aggregateInfo.Func, aggregateInfo.Arguments, null, false, false);
            var aggregateIndex = scope.InsertAggregate(aggregateInfo);
            var args = new[] { r, c, isRecursive }.Reverse().SkipWhile(n => n == 0).Reverse().Select(n => n.ToString(CultureInfo.InvariantCulture)).ToArray();
            string suffix = args.Length > 0 ? "," + string.Join(",", args) : "";
            return (ExpressionInfo)string.Format("=GetAggregate({0}{1})", aggregateIndex, suffix);
        }

        private static ExpressionInfo CreateAggregateRef(AggregateScope scope, AggregateInfo aggInfo)
        {
            return CreateAggregateRefExpression(aggInfo, scope);
        }

        /// <summary>
        /// The row chain is searched first. Only when that fails and a name is given does the
        /// column chain get searched, with the column flag set to 1. A name found nowhere still
        /// yields level -1 in "=GetGroupIndex(level, column)".
        /// </summary>
        private static ExpressionInfo CreateGroupIndexFnCall(AggregateScope scope, string scopeName)
        {
            var column = 0;
            var level = FindGroupLevel(scope, scopeName);
            if (level < 0)
            {
                if (!string.IsNullOrEmpty(scopeName) && scope.Column != null)
                {
                    column = 1;
                    level = FindGroupLevel(scope.Column, scopeName);
                }
            }
            return (ExpressionInfo)string.Format("={0}({1}, {2})", "GetGroupIndex", level, column);
        }

        /// <summary>
        /// Counts hops from the given scope, stepping over unnamed scopes. An empty name matches
        /// the first named scope. Example: chain unnamed detail, "G2", "G1" gives 2 for "G1", 1 for
        /// an empty name, and -1 for an unknown name.
        /// </summary>
        private static int FindGroupLevel(AggregateScope scope, string scopeName)
        {
            var level = 0;
            var p = scope;
            while (p != null)
            {
                if (string.IsNullOrEmpty(p.Name))
                {
                    p = p.Parent;
                    ++level;
                    continue;
                }

                if (!string.IsNullOrEmpty(scopeName) && !StringComparer.InvariantCultureIgnoreCase.Equals(p.Name, scopeName))
                {
                    p = p.Parent;
                    ++level;
                    continue;
                }

                return level;
            }

            return -1;
        }

        private static ExpressionInfo CreateLevelFnCall(AggregateScope scope, string scopeName)
        {
            // Without a scope name, the first scope whose group has a non-empty Parent expression
            // is located. At distance d > 0 this gives "=Level(d)"; at distance 0, or if none is
            // found, it gives "=Level()".
            if (string.IsNullOrEmpty(scopeName))
            {
                var drilldown = scope.SelfAndAncestors().AsIndexed().FirstOrDefault(e => e.Item.Group != null && !((ExpressionInfo)e.Item.Group.Parent).IsNullOrEmpty());
                if ((object)drilldown.Item != null && drilldown.Index != 0)
                    return (ExpressionInfo)string.Format("=Level({0})", drilldown.Index);
                return ConstantExpressions.Level;
            }
            // With a name, ResolveScope supplies the two values for "=Level(s, c)"; an unresolved
            // name yields the constant 0.
            var level = scope.ResolveScope(scopeName, (p, s, c) => string.Format("=Level({0}, {1})", s, c));
            return level != null ? (ExpressionInfo)level : ConstantExpressions.Zero;
        }

        /// <summary>
        /// Shared constant expressions returned by CreateLevelFnCall.
        /// </summary>
        private static class ConstantExpressions
        {
            public static readonly ExpressionInfo Zero = (ExpressionInfo)"=0";
            public static readonly ExpressionInfo Level = (ExpressionInfo)"=Level()";
        }

        /// <summary>
        /// Rewrites Previous(expr[, scopeName]) into Previous(rewrittenExpr, path), where path is a
        /// string locating the drill-down context.
        /// </summary>
        internal static class PreviousRewriter
        {
            public static ExpressionInfo RequestPrevious(AggregateScope scope, FunctionExpressionInfo fn)
            {
                var expr = fn.Arguments.FirstOrDefault();
                // Validation looks only at the top node of the first argument.
                CheckNestedFunctions(expr);
                // An aggregate-free argument becomes a Last aggregate in the current scope;
                // anything else goes through the complex rewrite.
                var exprNew = IsSimpleAggregate(expr) ? scope.RequestAggregate(AggregateInfo.Last(expr)) : RequestExpressionComplex(scope, expr);

                var columnName = AggregateHelper.EvalScopeName(fn.Arguments.Skip(1).FirstOrDefault());
                // Outside a tablix with no scope name the path is empty. Otherwise the row chain
                // is tried first, then the column chain, which prefixes "C;". The prefixes below
                // are added afterwards, so a row path "S;G_0;" in a tablix column header becomes
                // "T;C;S;G_0;".
                var path = ((string.IsNullOrEmpty(columnName)) && scope.TablixPosition == TablixPosition.None) ? string.Empty : CreateDrillDownPath(scope, columnName) ?? CreateDrillDownPath(scope, columnName, true);
                if (scope.TablixPosition == TablixPosition.ColumnHeader)
                    path = "C;" + (path ?? string.Empty);
                if (scope.TablixPosition != TablixPosition.None)
                    path = "T;" + (path ?? string.Empty);

                return new FunctionExpressionInfo("", ExpressionResultType.Object, null, fn.MethodName, new[] { exprNew, new ConstantExpressionInfo("", path, ExpressionResultType.String, false) });
            }

            /// <summary>
            /// Walks the scope and its ancestors, appending a component for each one until a Tablix
            /// region is reached: G_ with group key values, R_ with the region index, or P, plus M_
            /// when a member index exists. "S;" marks where the named scope, or the first scope for
            /// an empty name, is matched. The result is null if no match happens before the walk
            /// stops.
            /// </summary>
            private static string CreateDrillDownPath(AggregateScope scope, string innermostGroupName, bool useColumnScope = false)
            {
                var builder = new StringBuilder();
                if (useColumnScope)
                {
                    builder.Append("C;");
                    scope = scope.Column;
                }
                if (scope == null)
                {
                    return null;
                }
                var hasComponent = false;
                foreach (var p in scope.SelfAndAncestors())
                {
                    if (!hasComponent)
                    {
                        if (StringComparer.InvariantCultureIgnoreCase.Equals(p.Name, innermostGroupName) ||
                            string.IsNullOrEmpty(innermostGroupName))
                        {
                            hasComponent = true;
                            // The check uses the starting scope's position, not the visited one's;
                            // outside a tablix the walk stops at the match without recording it.
                            if (scope.TablixPosition == TablixPosition.None)
                                break;
                            builder.Append("S;");
                        }
                    }

                    if (p.Region is Tablix)
                        break;

                    if (p.Group != null)
                    {
                        var analyse = GenerateCord(p, p.Group);
                        builder.AppendFormat("G_{0};", analyse);
                    }
                    else if (p.Region != null)
                    {
                        builder.AppendFormat("R_{0};", p.Index);
                    }
                    else
                    {
                        builder.Append("P;");
                    }

                    if (p.MemberIndex >= 0)
                    {
                        builder.AppendFormat("M_{0};", p.MemberIndex);
                    }
                }

                if (!hasComponent)
                {
                    return null;
                }
                return builder.ToString();
            }

            private static string GenerateCord(AggregateScope parent, Group group)
            {
                // Each group expression is registered as First in the group's scope. The first
                // argument of the returned reference call, such as n in "=GetAggregate(n)", is
                // kept, and the values are joined with commas.
                var arguments = group.GroupExpressions.Select(e => new { expr = e, keyFn = parent.RequestAggregate(AggregateInfo.First(e)) as FunctionExpressionInfo })
                                    .Where(x => (ExpressionInfo)x.keyFn != null).Select(x => new { item = x, arg = x.keyFn.Arguments.FirstOrDefault() })
                                    .Where(x => x.arg != null).Select(x => x.arg.Expression);
                return string.Join(",", arguments.ToArray());
            }

            /// <summary>
            /// Rejects Previous, Aggregate, Level, InScope and recursive or Aggregate-function
            /// aggregates as the direct argument of Previous, by throwing
            /// InvalidDefinitionException.
            /// </summary>
            private static void CheckNestedFunctions(ExpressionInfo info)
            {
                var function = info as FunctionExpressionInfo;
                if ((ExpressionInfo)function == null)
                    return;

                if (string.Equals(function.MethodName, "Previous", StringComparison.OrdinalIgnoreCase))
                    throw new InvalidDefinitionException("Previous function cannot contain nested Previous function.");
                if (string.Equals(function.MethodName, "Aggregate", StringComparison.OrdinalIgnoreCase))
                    throw new InvalidDefinitionException("Previous function cannot contain nested Aggregate function.");
                if (string.Equals(function.MethodName, "Level", StringComparison.OrdinalIgnoreCase))
                    throw new InvalidDefinitionException("Previous function cannot contain nested Level function.");
                if (string.Equals(function.MethodName, "InScope", StringComparison.OrdinalIgnoreCase))
                    throw new InvalidDefinitionException("Previous function cannot contain nested InScope function.");

                var aggregateInfo = AggregateHelper.Describe(function);
                if (aggregateInfo != null)
                {
                    if (aggregateInfo.IsRecursive)
                        throw new InvalidDefinitionException("Previous function cannot contain nested recursive aggregates.");
                    if (aggregateInfo.Func == AggregateFunction.Aggregate)
                        throw new InvalidDefinitionException("Previous function cannot contain nested Aggregate function.");
                }
            }
        }

        /// <summary>
        /// Turns RunningValue and RowNumber aggregates into calls that read running totals from one
        /// or more scopes.
        /// </summary>
        internal static class RunningValueRewriter
        {
            public static ExpressionInfo RequestRunningValue(AggregateScope scope, AggregateInfo aggregate)
            {
                // At report level a running value is an ordinary aggregate.
                if (scope.Region is Report)
                    return scope.RequestAggregate(aggregate);
                if (scope.Column != null)
                    return ExistsRunningFunction(scope, aggregate);
                // The aggregate is inserted into each scope from the current one outward, and the
                // call lists the returned values innermost first.
                var aggregateScopes = FindScopesForRunningAggregate(scope, aggregate);
                return (ExpressionInfo)string.Format("=GetRunningValue({0})", BuildScopeNameFunctionArguments(aggregateScopes, aggregate));
            }

            /// <summary>
            /// No scope gives only the current scope. A Nothing scope gives every scope up to, but
            /// excluding, the first DataSet scope. A name gives the path up to the scope whose own
            /// name or one of whose regions' names matches. An unknown name falls back to the
            /// current scope.
            /// </summary>
            private static IEnumerable<AggregateScope> FindScopesForRunningAggregate(AggregateScope scope, AggregateInfo aggregate)
            {
                if (!aggregate.IsScopeSpecified)
                    return new[] { scope };
                if (aggregate.IsNothingScope)
                    return scope.SelfAndAncestors().TakeWhile(p => !(p.Region is DataSet)).ToArray();
                var scopes = new List<AggregateScope>();
                for (var p = scope; p != null; p = p.Parent)
                {
                    scopes.Add(p);
                    if (StringComparer.InvariantCultureIgnoreCase.Equals(p.Name, aggregate.ScopeName) || p.Regions.Any(e => StringComparer.InvariantCultureIgnoreCase.Equals(e.Name, aggregate.ScopeName)))
                        return scopes;
                }
                return new[] { scope };
            }

            private static string BuildScopeNameFunctionArguments(IEnumerable<AggregateScope> scopes, AggregateInfo aggregate)
            {
                // Calls InsertAggregate on every listed scope, registering the aggregate in each
                // of them.
                return string.Join(", ", scopes.Select(s => s.InsertAggregate(aggregate).ToString(CultureInfo.InvariantCulture)));
            }

            private static ExpressionInfo ExistsRunningFunction(AggregateScope scope, AggregateInfo aggregate)
            {
                // No scope or a Nothing scope gives row and column -1, followed by the values from
                // the scopes above the outermost tablix ancestor, up to the data set.
                if (!aggregate.IsScopeSpecified || aggregate.IsNothingScope)
                {
                    var scopeArgs = MapColumnScope(scope.Parent).Parent.SelfAndAncestors().TakeWhile(p => !(p.Region is DataSet)).ToArray();
                    return (ExpressionInfo)(scopeArgs.Length > 0
                        ? $"=GetCellRunningValue({scope.InsertAggregate(aggregate)},{-1},{-1},{BuildScopeNameFunctionArguments(scopeArgs, aggregate)})"
                        : $"=GetCellRunningValue({scope.InsertAggregate(aggregate)},{-1},{-1})");
                }

                // Row distance comes from the parent chain and column distance from the column
                // chain. The result is Nothing only when neither matches; one side may stay -1.
                var row = FindScopeLevel(scope.Parent, aggregate.ScopeName);
                var col = FindScopeLevel(scope.Column, aggregate.ScopeName);

                if (row == -1 && col == -1)
                    return NothingExpressionInfo.Create();
                return (ExpressionInfo) $"=GetCellRunningValue({scope.InsertAggregate(aggregate)},{row},{col})";
            }

            /// <summary>
            /// Returns the outermost strict ancestor whose region is a Tablix, or null if there is
            /// none.
            /// </summary>
            private static AggregateScope MapColumnScope(AggregateScope scope)
            {
                AggregateScope temp = null;
                var current = scope;
                while (current.Parent != null)
                {
                    current = current.Parent;
                    if (current.Region is Tablix)
                        temp = current;
                }

                return temp;
            }

            /// <summary>
            /// Unlike FindGroupLevel, unnamed scopes are not skipped, and the start scope counts as
            /// level 0.
            /// </summary>
            private static int FindScopeLevel(AggregateScope scope, string scopeName)
            {
                var level = 0;
                var p = scope;
                while (p != null)
                {
                    if (StringComparer.InvariantCultureIgnoreCase.Equals(p.Name, scopeName))
                        return level;

                    p = p.Parent;
                    ++level;
                }

                return -1;
            }
        }

        /// <summary>
        /// Returns true, if the expression contains only simple aggregates.
        /// </summary>
        public static bool IsSimpleAggregate(ExpressionInfo e, bool withScope = false, AggregateScope scope = null)
        {
            // Empty or constant expressions contain no aggregates.
            if (e.IsNullOrEmpty() || e.IsConstant)
                return true;
            // Flattens the tree, following only a lookup's source key expression. The result is
            // true only when no node references Slicers, maps to an aggregate function in the
            // scope, or is an unqualified call named in AggregateFunctions.Lookup or
            // _aggregateFunctions.
            return !e.Flatten(x =>
            {
                var lookup = LookupHelpers.AsLookup(x);
                if (lookup == null)
                    return x.Children();
                return new[] { lookup.SourceKeyExpression };
            }).Any(x =>
            {
                if (x.FindReference("Slicers") != null)
                    return true;
                if (scope.ResolveAggregateFunction(x) != AggregateDataProviderExtension.NoAggregate)
                    return true;

                var function = x as FunctionExpressionInfo;
                if ((ExpressionInfo)function == null || function.Qualifier != null)
                    return false;
                if (AggregateFunctions.Lookup.ContainsKey(function.MethodName))
                {
                    // With withScope, a known aggregate counts only when it names an explicit
                    // scope.
                    if (withScope)
                    {
                        var agg = AggregateHelper.Describe(function);
                        return agg != null && agg.IsScopeSpecified;
                    }
                    return true;
                }

                return _aggregateFunctions.Contains(function.MethodName);
            });
        }
    }
}
