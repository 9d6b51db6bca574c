/*
 * Sorts aggregated groups or tablix members by a list of keys. Each key either reads a stored
 * aggregate by field index or evaluates a compiled expression over the scope's aggregates. Apply
 * builds one Variant per key for each item, orders the items with SortHelper.Comparer and
 * materializes the result. The two public overloads differ only in how they reach the scope: a
 * group is its own scope, and a member uses its Header.
 */
using System;
using System.Linq;
using GrapeCity.Enterprise.Data.DataEngine;
using GrapeCity.Enterprise.Data.DataEngine.Aggregates;
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using static GrapeCity.Enterprise.Data.DataEngine.Definitions;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    internal struct SortKey
    {
        public readonly string SortExpressionScope;
        /// <summary>
        /// A value of -1 marks an expression-based key whose value comes from EvalFn.
        /// </summary>
        public readonly int FieldIndex;
        public readonly SortDirection Direction;
        public readonly Eval.EvalFn EvalFn;

        public SortKey(string sortExpressionScope, int fieldIndex, SortDirection direction)
        {
            SortExpressionScope = sortExpressionScope;
            FieldIndex = fieldIndex;
            Direction = direction;
            EvalFn = null;
        }
        
        public SortKey(string sortExpressionScope, Eval.EvalFn resultExpr, SortDirection direction)
        {
            SortExpressionScope = sortExpressionScope;
            FieldIndex = -1;
            Direction = direction;
            EvalFn = resultExpr;
        }
        
        /// <summary>
        /// A null or empty key list returns the same array instance. Otherwise a new sorted array
        /// is returned, and getItem maps each item to the scope its values are read from.
        /// </summary>
        public static T[] Apply<T>(T[] items, SortKey[] sort,
            Func<T, DataTree<Aggregate>.Scope> getItem)
        {
            if (sort == null || sort.Length == 0)
            {
                return items;
            }

            var comparer = new SortHelper.Comparer(i => sort[i].Direction);
            // ToArray runs the sort immediately, so comparison errors are raised inside this call.
            return EnumerableHelpers.UnwrapExceptionIf<T, InvalidOperationException>(
                    items.OrderBy(key => Array.ConvertAll(sort, k => GetItemValue(k, getItem(key))), comparer),
                    ex => ex.InnerException is InvalidVariantOperationException)
                .ToArray();
            
            // For an expression key, a new context over the scope's aggregates is created for each
            // evaluation. For a field key, the aggregate at FieldIndex is read directly.
            Variant GetItemValue(SortKey def, DataTree<Aggregate>.Scope value)
            {
                if (def.FieldIndex < 0)
                {
                    IExpressionContext ctx = new AggregateValueContext(value.Values);
                    return def.EvalFn(Eval.CreateContext(ctx));
                }
                return value.Values[def.FieldIndex].GetValue();
            }
        }
        
        /// <summary>
        /// Exposes the aggregates to compiled expressions only through Invoke; a lookup by name
        /// yields null.
        /// </summary>
        private class AggregateValueContext : IExpressionContext, IDynamicObject
        {
            private readonly Aggregate[] aggregates;
            private readonly System.Globalization.CultureInfo culture;

            public AggregateValueContext(Aggregate[] itemValues)
            {
                this.aggregates = itemValues;
            }


            public object GetValue(string name)
            {
                return null;
            }

            public object Invoke(string name, object[] args)
            {
                // Only a call to "GetValue" with exactly one argument is answered. That argument
                // is unboxed as an int index into the aggregates, and any other call returns null.
                if (name == "GetValue" && args.Length == 1)
                {
                    return aggregates[(int) args[0]].GetValue();
                }

                return null;
            }

            public System.Globalization.CultureInfo Culture => culture;
        }

        public static DataTree<Aggregate>.Scope[] Apply(DataTree<Aggregate>.Scope[] groups, SortKey[] sort)
		{
			return Apply(groups, sort, g => g);
		}

		public static DataTree<Aggregate>.TablixMember[] Apply(DataTree<Aggregate>.TablixMember[] members, SortKey[] sort)
		{
			return Apply(members, sort, m => m.Header);
		}
    }
}
