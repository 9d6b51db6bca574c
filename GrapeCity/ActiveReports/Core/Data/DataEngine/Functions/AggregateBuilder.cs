/*
 * Builds functions that compute a set of report aggregates over a query context, with one result
 * per field expression. MakeFn resolves each field into an AggregateSpec through RuntimeFunctions.
 * When no field nests one aggregate call inside another, it returns a closure that feeds the
 * context's child contexts straight to RuntimeAccumulate. When nesting is present, MakeFns is used
 * instead; it reuses a single mutable record context for the record children. Each call to a
 * returned function creates fresh Aggregate instances, so no accumulated state is shared between
 * calls.
 */
using System;
using System.Collections;

using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    using Enterprise.Data.DataEngine.Aggregates;
    using Enterprise.Data.Expressions;
    using Enterprise.Data.Expressions.Evaluation;
    using static Enterprise.Data.DataEngine.ExpressionEvaluation.Eval;

    internal static class AggregateBuilder
    {
        /// <summary>
        /// Used when no field resolves to an aggregate, so callers get an empty array without any
        /// evaluation.
        /// </summary>
        private static Aggregate[] NoAggregates(QueryContext context)
            => Array.Empty<Aggregate>();

        /// <summary>
        /// Pairs an aggregate function with its compiled argument evaluators; IsSingleArgument
        /// decides whether only Args[0] is evaluated or all arguments are passed as one array.
        /// </summary>
        private struct AggregateSpec
        {
            public readonly AggregateFunction Func;
            public readonly EvalFn[] Args;
            public readonly bool IsSingleArgument;

            public AggregateSpec(AggregateFunction func, EvalFn[] args)
            {
                Args = args;
                Func = func;
                IsSingleArgument = false;
                // Only the listed functions take a single argument; any other function keeps
                // IsSingleArgument false and receives all its evaluated arguments together.
                switch (func)
                {
                    case AggregateFunction.Sum:
                    case AggregateFunction.Avg:
                    case AggregateFunction.Max:
                    case AggregateFunction.Min:
                    case AggregateFunction.Count:
                    case AggregateFunction.CountDistinct:
                    case AggregateFunction.StDev:
                    case AggregateFunction.StDevP:
                    case AggregateFunction.Var:
                    case AggregateFunction.VarP:
                    case AggregateFunction.First:
                    case AggregateFunction.Last:
                    case AggregateFunction.Median:
                    case AggregateFunction.Mode:
                        IsSingleArgument = true;
                        break;
                }
            }
        }

        /// <summary>
        /// Yields the outermost aggregate function calls in an expression tree. Once a call's name
        /// is found in the aggregate lookup, recursion stops, so aggregates inside it are not
        /// yielded here. For example, Sum(First(x)) + 1 yields only the Sum call.
        /// </summary>
        internal static IEnumerable<ExpressionInfo> FlattenChildren(ExpressionInfo exp)
        {
            if (exp is FunctionExpressionInfo function
                && function.MethodName != null
                && AggregateFunctions.Lookup.ContainsKey(function.MethodName))
            {
                yield return exp;
                yield break;
            }
            foreach (var ch in exp.Children().SelectMany(FlattenChildren))
                yield return ch;
        }

        /// <summary>
        /// True when any outermost aggregate call has another aggregate call somewhere among its
        /// children, for example Sum(First(x)).
        /// </summary>
        private static bool HasNestedAggregates(ExpressionInfo expr)
            => FlattenChildren(expr).SelectMany(e => e.Children()).SelectMany(FlattenChildren).Any();

        public static Func<QueryContext, Aggregate[]> MakeFn(CompileContext context, ExpressionInfo[] fields)
        {
            // Fields whose resolved function equals the enum's default value are dropped, so the
            // result array can be shorter than fields.
            var aggrs = fields
                .Select(f => RuntimeFunctions(context, f))
                .Where(r => r.Func != default(AggregateFunction))
                .ToArray();
            if (aggrs.Length == 0)
                return NoAggregates;

            var hasNestedAggregates = fields.Any(HasNestedAggregates);

            // When every aggregate is First, only the first child of a group can affect the
            // result, so the loops below stop after it.
            var onlyFirst = Array
                .TrueForAll(aggrs, a => a.Func == AggregateFunction.First);
            if (hasNestedAggregates)
                return MakeFns(aggrs, onlyFirst);

            return CtxFn;

            Aggregate[] CtxFn(QueryContext parentContext)
            {
                // Fresh aggregates are created on every invocation, so one returned function can
                // be called for many groups.
                var result = Array.ConvertAll(aggrs, a => Aggregate.Create(a.Func));
                switch (parentContext)
                {
                    case IRecordContext recordCtx:
                        RuntimeAccumulate(recordCtx, aggrs, result);
                        return result;
                    case ListContext groupCtx:
                        var allRows = true;
                        foreach (QueryContext ctx in groupCtx.Children)
                        {
                            // Any one child means we are not a raw rows instance
                            allRows = false;

                            RuntimeAccumulate(ctx, aggrs, result);

                            // Skip the rest of the rows for First
                            if (onlyFirst)
                                break;
                        }

                        // A group with no children still gets one evaluation, against a context
                        // built only from the expression context.
                        if (allRows)
                            RuntimeAccumulate(CreateContext(parentContext.Context.ExpressionContext), aggrs, result);

                        return result;
                    default:
                        return result;
                }
            }
        }

        private static Func<QueryContext, Aggregate[]> MakeFns(AggregateSpec[] aggrs, bool onlyFirst)
        {
            return CtxFn;
            Aggregate[] CtxFn(QueryContext parentContext)
            {
                var result = Array.ConvertAll(aggrs, a => Aggregate.Create(a.Func));
                switch (parentContext)
                {
                    case IRecordContext recordCtx:
                        RuntimeAccumulate(recordCtx, aggrs, result);
                        return result;
                    case ListContext groupCtx:
                        // The row and record contexts are built once per group; the record context
                        // is then pointed at each child's record in turn instead of being rebuilt.
                        var rowContext = CreateContext(
                            data: parentContext.Data,
                            ctx: parentContext.Context.ExpressionContext,
                            lookup: parentContext.Context.Lookup);
                        var allRows = true;
                        var record = (IMutableContext)CreateContext(
                            record: default,
                            rowContext,
                            context: parentContext.Context.ExpressionContext,
                            lookup: parentContext.Context.Lookup);
                        // Only record children are visited here; other kinds of child context are
                        // ignored.
                        foreach (var ctx in groupCtx.Children.OfType<IRecordContext>())
                        {
                            // Any one child means we are not a raw rows instance
                            allRows = false;

                            record.SetData(ctx.Record);
                            RuntimeAccumulate(record, aggrs, result);

                            // Skip the rest of the rows for First
                            if (onlyFirst)
                                break;
                        }

                        // With no record children, the record context still holds its default
                        // record, so evaluation runs once on that empty record.
                        if (allRows)
                            RuntimeAccumulate(record, aggrs, result);

                        return result;
                    default:
                        return result;
                }
            }
        }

        /// <summary>
        /// First and Last are taken from individual values; every other function collects values
        /// across rows.
        /// </summary>
        private static bool IsAccumulated(AggregateFunction fn)
            => fn != AggregateFunction.First && fn != AggregateFunction.Last;

        /// <summary>
        /// A context counts as a summary when it carries no row: a record context with a null
        /// record, a list context without data, or any other context whose Data is empty.
        /// </summary>
        private static bool IsSummaryRecord(IContext context)
            => context is IRecordContext recordCtx
                ? recordCtx.Record == null
                : context is ListContext groupCtx
                    ? !groupCtx.HasData
                    : !context.Data.Any();

        private static void RuntimeAccumulate(IContext context, AggregateSpec[] fns, Aggregate[] aggregates)
        {
            for (var i = 0; i < fns.Length; i++)
            {
                var aggregate = fns[i];
                // On a summary context, accumulating functions are skipped so they gather no value
                // from it, while First and Last are still evaluated.
                if (IsSummaryRecord(context) && IsAccumulated(aggregate.Func))
                    continue;
                if (aggregate.IsSingleArgument)
                {
                    var arg = aggregate.Args[0](context);
                    // An argument that evaluates to an Aggregate object is merged with Combine
                    // rather than accumulated as a value. An object[] array carried in an
                    // Aggregate-typed variant is accumulated element by element.
                    if (arg.Type == VariantType.Object
                        && arg.ToObject() is Aggregate aggregateArgument)
                        aggregates[i] = aggregates[i].Combine(ref aggregateArgument);
                    else if (arg.Type == VariantType.Aggregate)
                        if (arg.ToObject() is object[] list)
                            foreach (var elt in list)
                                aggregates[i].Accumulate(Variant.FromObject(elt));
                        else
                            aggregates[i].Accumulate(arg);
                    else
                        aggregates[i].Accumulate(arg);
                }
                else
                    aggregates[i].Accumulate(ArrayConverter.ConvertArray(aggregate.Args, context, (EvalFn f, IContext ctx) => f(ctx)));
            }
        }

        private static AggregateSpec RuntimeFunctions(CompileContext compiler, ExpressionInfo exp)
        {
            // A function resolved by the compiler receives the whole expression, compiled, as its
            // single argument.
            var fun = compiler.ResolveAggregateFunction(exp);
            if (fun != AggregateDataProviderExtension.NoAggregate)
                return new AggregateSpec(fun, new[] { Compile(exp, compiler) });

            // An expression that is not a function call is wrapped as First(expression), so a
            // plain field yields the value from the first row it sees.
            var aggregate = AggregateHelper.Describe(exp as FunctionExpressionInfo ?? (FunctionExpressionInfo)ExpressionInfo.FromString("=First(" + exp.Expression + ")"));
            // If Describe returns null, the spec uses AggregateFunction.Empty and has no
            // arguments.
            if (aggregate == null)
                return new AggregateSpec(AggregateFunction.Empty, new EvalFn[0]);

            return new AggregateSpec(aggregate.Func, Array.ConvertAll(aggregate.Arguments, arg => Compile(arg, compiler)));
        }
    }
}
