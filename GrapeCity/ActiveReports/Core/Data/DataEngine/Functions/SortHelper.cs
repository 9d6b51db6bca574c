/*
 * Builds sort functions for query data and applies them to the children of a list context. MakeFn
 * returns an identity function when there are no sort keys. With one key and no group content, it
 * returns a compiled-expression sort that uses Variant.Comparer. Otherwise it evaluates every key
 * expression into a Variant array per item and orders those arrays with Comparer, which reverses
 * each key's result according to its direction. Apply runs a sort function over a ListContext's
 * children and forks each one with its new position. SortKey reuses Comparer for aggregated data.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.Enterprise.Data.DataEngine;
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using static GrapeCity.Enterprise.Data.DataEngine.Definitions;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    internal static class SortHelper
    {
        /// <summary>
        /// A null sort returns the input unchanged. Any input other than a ListContext, including
        /// null, throws.
        /// </summary>
        public static QueryContext Apply(QueryContext data, SortFn<QueryContext> sort)
        {
            if (sort == null)
            {
                return data;
            }

            var list = data as ListContext;
            if (list != null)
            {
                // OfType drops children that are not ForkableContext. The index passed to Fork is
                // the position after sorting, so the first sorted child is forked with 0.
                var children = sort(list.Children)
                    .OfType<QueryContext.ForkableContext>()
                    .Select((child, index) => child.Fork(index));
                return list.Fork(children);
            }

            throw new ArgumentOutOfRangeException("ListContext expected but the " + data?.GetType().Name + " was.");
        }

        public static SortFn<QueryContext> MakeFn(Sort[] sort, Content groupContent = null, DataSet dataSet = null)
        {
            if (sort == null || sort.Length == 0)
            {
                return Identity;
            }

            if (groupContent == null)
            {
                // Substituting Content.Empty lets the single-key test below read IsEmpty without a
                // null check.
                groupContent = Content.Empty;
            }

            if (sort.Length == 1 && groupContent.IsEmpty)
            {
                return MakeSingleFn(sort[0], dataSet);
            }

            // The evaluator yields one Variant per expression, in the same order as sort, which is
            // what Comparer's index-to-direction lookup relies on.
            var expressions = Array.ConvertAll(sort, s => s.Expression);
            return MakeFn<QueryContext>(sort, FilterBuilder.MakeFieldsFn<QueryContext>(expressions, dataSet));
        }

        public static SortFn<T> MakeFn<T>(IList<Sort> sort, FilterBuilder.EvalFn<T> eval)
        {
            if (sort == null || sort.Count == 0)
            {
                return Identity;
            }

            return items =>
            {
                // The comparer is built on each call. Position i of the evaluated array takes its
                // direction from sort[i].
                var comparer = new Comparer(i => sort[i].Direction);
                // OrderBy is deferred, so comparison errors surface only when the result is
                // enumerated. The helper is given a condition that matches an
                // InvalidOperationException whose inner exception is an
                // InvalidVariantOperationException.
                return EnumerableHelpers.UnwrapExceptionIf<T, InvalidOperationException>(
                    items.OrderBy(item => eval(item), comparer),
                    ex => ex.InnerException is InvalidVariantOperationException);
            };
        }

        private static SortFn<QueryContext> MakeSingleFn(Sort sort, DataSet dataSet = null)
        {
            var compileContext = CompileContextFactory.MakeCompileContext(dataSet);
            var fn = Eval.Compile(sort.Expression, compileContext);
            return MakeDirectionFn<QueryContext>(sort, context => fn(context));
        }

        private static SortFn<T> MakeDirectionFn<T>(Sort sort, Func<T, Variant> eval)
        {
            switch (sort.Direction)
            {
                case SortDirection.Ascending:
                    return items => items.OrderBy(eval, Variant.Comparer);
                case SortDirection.Descending:
                    return items => items.OrderByDescending(eval, Variant.Comparer);
                default:
                    // Any direction other than Ascending or Descending is rejected here, when the
                    // function is built rather than when it is applied.
                    throw new ArgumentOutOfRangeException();
            }
        }

        private static IEnumerable<T> Identity<T>(IEnumerable<T> items)
        {
            return items;
        }

        public sealed class Comparer : IComparer<Variant[]>
        {
            private readonly Func<int, SortDirection> _getDirection;

            public Comparer(Func<int, SortDirection> getDirection)
            {
                _getDirection = getDirection;
            }
            
            /// <summary>
            /// Compares keys in order and stops at the first difference. For x=[1,"b"] and
            /// y=[1,"a"] with directions [Ascending, Descending], position 0 is equal and position
            /// 1 compares positive; negating it gives a negative result, so x sorts first.
            /// </summary>
            public int Compare(Variant[] x, Variant[] y)
            {
                try
                {
                    for (int i = 0; i < x.Length; ++i)
                    {
                        var curResult = x[i].CompareTo(y[i]);
                        if (curResult != 0)
                        {
                            var descending = _getDirection(i) == SortDirection.Descending;
                            return descending ? -1 * curResult : curResult;
                        }
                    }
                }
                catch (InvalidVariantOperationException e)
                {
                    // Tags the exception with the stage and rethrows it with its original stack.
                    e.Data["Stage"] = "Sorting";
                    throw;
                }

                // All keys equal. OrderBy is stable, so such items keep their input order.
                return 0;
            }
        }
    }
}
