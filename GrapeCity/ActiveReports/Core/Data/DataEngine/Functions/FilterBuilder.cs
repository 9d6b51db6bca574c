/*
 * Builds filter functions that take a sequence of rows or members and return the ones that pass
 * filter definitions, slicer states, or a region's filters tested against a parent data set. Each
 * filter is compiled once into an EvalFn that yields a Variant array: the tested expression first,
 * then its operands. An operator-specific function then keeps, ranks or drops items using those
 * arrays. Several filters run in sequence, each receiving the previous output. When a region uses
 * a different data set from its parent and every filter is a one-value Equal, rows are grouped
 * once into a cached dictionary and later calls only look up the parent's value.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.Enterprise.Data.DataEngine;
using GrapeCity.Enterprise.Data.DataEngine.Definitions;
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation;
using EFE = GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.Enterprise.Data.Expressions.Tools;
using GrapeCity.Enterprise.Data.VisualBasicReplacement;
using Definitions = GrapeCity.Enterprise.Data.DataEngine.Definitions;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
	static class FilterBuilder
	{
		/// <summary>
		/// Returns the values of compiled expressions for one scope, in expression order; operators
		/// read element 0 as the tested value and the rest as operands.
		/// </summary>
		public delegate EFE.Variant[] EvalFn<T>(T scope);

		/// <summary>
		/// The scope of the filter.
		/// </summary>
		public enum Scope
		{
			DataSet,
			DataRegion,
			Group
		}

		/// <summary>
		/// A null filter returns data unchanged; otherwise data must be a ListContext, whose
		/// children are filtered and passed to Fork, and anything else, null included, throws.
		/// </summary>
		public static QueryContext Apply(QueryContext data, FilterFunc<QueryContext> filter)
		{
			if (filter == null) return data;
			var list = data as ListContext;
			if (list != null)
				return list.Fork(filter.Invoke(list.Children));
			throw new ArgumentOutOfRangeException("ListContext expected but the " + data?.GetType().Name + " was.");
		}

		/// <summary>
		/// Returns null, not the identity filter, when the region has no filters; aggregates in
		/// region filters throw InvalidDefinitionException before anything is compiled.
		/// </summary>
		public static FilterFunc<T> MakeRegionFilter<T>(Region def, DataSet dataSet = null, DataSet parentDataSet = null) where T : IQueryContext<T>
		{
			if (def == null || def.Filters == null || def.Filters.Length == 0)
				return null;

			Validate(def.Filters, Scope.DataRegion);

			// Only when both data sets are given and are different objects are the filter values
			// evaluated in the parent's context.
			if (parentDataSet != null && dataSet != null && !ReferenceEquals(parentDataSet, dataSet))
				return MakeRegionFilterInParent<T>(def, dataSet, parentDataSet);

			return Make<T>(def.Filters, fields => MakeFieldsFn<T>(fields, dataSet));
		}

		public static FilterFunc<QueryContext> MakeGroupFilter(Group def, Content content, DataSet dataSet = null)
		{
			if (def == null || def.Filters.Length == 0)
				return Empty;

			return FilterBuilder.MakeGroupFilter<QueryContext>(def.Filters, content, dataSet);
		}

		public static FilterFunc<T> MakeGroupFilter<T>(Filter[] filter, Content content, DataSet dataSet = null) where T : Eval.IContext
		{
			if (filter == null || filter.Length == 0)
				return Empty;

			return Make<T>(filter, _fields => MakeFieldsFn<T>(_fields, dataSet));
		}

		/// <summary>
		/// Identity filter, used wherever there is nothing to filter.
		/// </summary>
		public static IEnumerable<T> Empty<T>(IEnumerable<T> members) => members;

		/// <summary>
		/// Makes a function that evaluates the expressions.
		/// </summary>
		/// <typeparam name="T">Context type.</typeparam>
		/// <param name="fields">Expressions (fields).</param>
		/// <param name="dataSet">DataSet definition to compile the expressions.</param>
		public static EvalFn<T> MakeFieldsFn<T>(ExpressionInfo[] fields, DataSet dataSet) where T : Eval.IContext
		{
			var cc = CompileContextFactory.MakeCompileContext(dataSet);
			// Compilation happens once here; the returned closure only runs the compiled
			// functions, so one EvalFn serves many scopes.
			var fns = ArrayConverter.ConvertArray(fields, cc, Eval.Compile);
			return scope => ArrayConverter.ConvertArray(fns, scope, (fn, item) => fn(item));
		}

		#region Filter applied to DataSet or DataRegion

		/// <summary>
		/// Filters combine with AND, each receiving the previous one's output. A single filter is
		/// returned without the Aggregate wrapper. compileRight, when given, compiles the Values
		/// for a different context from the Expression.
		/// </summary>
		public static FilterFunc<T> Make<T>(Filter[] filters, Func<ExpressionInfo[], EvalFn<T>> compile, Func<ExpressionInfo[], EvalFn<T>> compileRight = null)
		{
			if (filters == null || filters.Length == 0)
				return Empty;

			if (filters.Length == 1)
				return MakeFilteringFn(filters[0], compile, compileRight);

			FilterFunc<T>[] fns = Array.ConvertAll(filters, filter => MakeFilteringFn(filter, compile, compileRight));
			return source => fns.Aggregate(source, (input, fn) => fn(input));
		}

		static FilterFunc<T> MakeFilteringFn<T>(Filter filter, Func<ExpressionInfo[], EvalFn<T>> compile, Func<ExpressionInfo[], EvalFn<T>> compileRight)
		{
			compileRight = compileRight ?? compile;
			var exps = filter.Values;
			var evalLeft = compile(new[] { filter.Expression });
			var evalRight = compileRight(exps);
			// For Expression E and Values [1, 10], eval yields [E, 1, 10], the layout that
			// MakeComparerFn and KeepExtremities index into.
			EvalFn<T> eval = scope => evalLeft(scope).Concat(evalRight(scope)).ToArray();
			return MakeSafeFn(MakeFilteringFn<T>(filter.Op, eval));
		}

		#endregion

		#region Slicer

		public static FilterFunc<T> Make<T>(SlicerState[] slicers, Func<ExpressionInfo[], EvalFn<T>> compile)
		{
			if (slicers == null || slicers.Length == 0)
				return Empty;

			if (slicers.Length == 1)
				return MakeFilteringFn(slicers[0], compile);

			FilterFunc<T>[] fns = Array.ConvertAll(slicers, slicer => MakeFilteringFn(slicer, compile));
			return source => fns.Aggregate(source, (input, fn) => fn(input));
		}

		static FilterFunc<T> MakeFilteringFn<T>(SlicerState slicer, Func<ExpressionInfo[], EvalFn<T>> compile)
		{
			// Only the first compiled value is used; slicer.Values are already Variants and are
			// appended without compiling.
			var evalLeft = compile(new[] { slicer.Expression });
			EvalFn<T> eval =
					item => new[] { evalLeft(item)[0] }.Concat(slicer.Values).ToArray();

			return MakeSafeFn(MakeFilteringFn<T>(slicer.Operator, eval));
		}

		#endregion

		#region Core helpers

		/// <summary>
		/// Any exception raised while fn runs gives an empty sequence. Ranking operators do their
		/// whole pass inside that call; comparison operators return a deferred query that is
		/// evaluated when the caller enumerates it.
		/// </summary>
		static FilterFunc<T> MakeSafeFn<T>(FilterFunc<T> fn) => source =>
		{
			try
			{
				return fn(source);
			}
			catch
			{
				return Enumerable.Empty<T>();
			}
		};

		/// <summary>
		/// An unsupported operator throws NotSupportedException when the filter is built, outside
		/// MakeSafeFn.
		/// </summary>
		static FilterFunc<T> MakeFilteringFn<T>(Definitions.FilterOperator op, EvalFn<T> eval)
		{
			// A local function, so a comparer is built only for the comparison operators;
			// MakeComparerFn throws for the ranking ones.
			Func<EFE.Variant[], bool> Predicate() => MakePredicateFn(MakeComparerFn(op));
			switch (op)
			{
				case Definitions.FilterOperator.BetweenExclusive:
				case Definitions.FilterOperator.Between:
				case Definitions.FilterOperator.NotBetween:
				case Definitions.FilterOperator.Equal:
				case Definitions.FilterOperator.Like:
				case Definitions.FilterOperator.NotEqual:
				case Definitions.FilterOperator.GreaterThan:
				case Definitions.FilterOperator.GreaterThanOrEqual:
				case Definitions.FilterOperator.LessThan:
				case Definitions.FilterOperator.LessThanOrEqual:
				case Definitions.FilterOperator.NotLike:
				case Definitions.FilterOperator.In:
					var predicate = Predicate();
					// Each item is evaluated once and paired with its values; source order is
					// kept.
					return seq => seq.
						Select(item => new {member = item, args = eval(item)}).
						Where(item => predicate(item.args)).
						Select(item => item.member);
				// Ranking operators use args[0] as the sort key and args[1] as the count or
				// percentage.
				case Definitions.FilterOperator.TopN:
					return seq => seq.
						KeepExtremities(eval, top: true);
				case Definitions.FilterOperator.BottomN:
					return seq => seq.
						KeepExtremities(eval, top: false);
				case Definitions.FilterOperator.TopPercent:
					return seq => seq.
						KeepExtremities(eval, top: true, _percent: true);
				case Definitions.FilterOperator.BottomPercent:
					return seq => seq.
						KeepExtremities(eval, top: false, _percent: true);
				default:
					throw new NotSupportedException();
			}
		}

		#region Helpers

		/// <summary>
		/// Variant operation errors are tagged with Stage = Filter in Data and rethrown; any other
		/// exception makes the predicate false, dropping the item.
		/// </summary>
		private static Func<EFE.Variant[], bool> MakePredicateFn(Func<EFE.Variant[], bool> fn) => scope =>
		{
			try
			{
				return fn(scope);
			}
			catch (EFE.InvalidVariantOperationException ex)
			{
				ex.Data["Stage"] = "Filter";
				throw;
			}
			catch(Exception)
			{
				return false;
			}
		};

		static Func<EFE.Variant[], bool> MakeComparerFn(Definitions.FilterOperator op)
		{
			switch (op)
			{
				case Definitions.FilterOperator.Equal:
					return args => args[0] == args[1];
				case Definitions.FilterOperator.NotEqual:
					return args =>
					{
						// Values that cannot be compared count as not equal, so the item is kept.
						try { return args[0] != args[1]; }
						catch { return true; }
					};
				case Definitions.FilterOperator.GreaterThan:
					return args => args[0] > args[1];
				case Definitions.FilterOperator.GreaterThanOrEqual:
					return args => args[0] >= args[1];
				case Definitions.FilterOperator.LessThan:
					return args => args[0] < args[1];
				case Definitions.FilterOperator.LessThanOrEqual:
					return args => args[0] <= args[1];
				case Definitions.FilterOperator.Like:
					// Both sides become strings and are pattern-matched with text comparison;
					// NotLike is the exact negation.
					return args => StringType.StrLike(args[0].ToString(), args[1].ToString(), CompareMethod.Text);
				case Definitions.FilterOperator.NotLike:
					return args => !StringType.StrLike(args[0].ToString(), args[1].ToString(), CompareMethod.Text);
				case Definitions.FilterOperator.In:
					// Values after args[0] are flattened through vec, so a collection contributes
					// each element; a comparison that throws counts as no match.
					return args => args
						.Skip(1)
						.vec()
						.Any(val =>
						{
							try { return val == args[0]; }
							catch { return false; }
						});
				case Definitions.FilterOperator.Between:
					// Both bounds are inclusive: [5, 1, 5] passes, while BetweenExclusive drops
					// it.
					return args => args[0] >= args[1] && args[0] <= args[2];
				case Definitions.FilterOperator.NotBetween:
					// The De Morgan negation of Between: [5, 1, 5] is dropped and [6, 1, 5] kept.
					return args => !(args[0] >= args[1]) || !(args[0] <= args[2]);
				case Definitions.FilterOperator.BetweenExclusive:
					return args => args[0] > args[1] && args[0] < args[2];
				default:
					throw new NotSupportedException();
			}
		}

		/// <summary>
		/// Never returns 0, so SortedList.Add accepts equal keys as separate entries instead of
		/// throwing on a duplicate. Key lookups therefore never match; only Add and RemoveAt by
		/// index are used.
		/// </summary>
		private class OrderComparer : IComparer<EFE.Variant>
		{
			public static readonly IComparer<EFE.Variant> Ascending = new OrderComparer(false);
			public static readonly IComparer<EFE.Variant> Descending = new OrderComparer(true);

			private readonly bool descending;

			private OrderComparer(bool descending)
			{
				this.descending = descending;
			}

			public int Compare(EFE.Variant x, EFE.Variant y)
			{
				var compare = x.CompareTo(y);
				if (compare == 0)
					return -1;
				if (!descending)
					return compare;
				// Reverses the sign of a nonzero comparison; ties were already mapped to -1 above
				// in both directions.
				if (compare <= 0)
					return 1;
				return -1;
			}
		}

		/// <summary>
		/// Expands each Object-typed Variant holding an IEnumerable into one Variant per element;
		/// other values pass through, so [1, {2, 3}] becomes [1, 2, 3].
		/// </summary>
		private static IEnumerable<EFE.Variant> vec(
			this IEnumerable<EFE.Variant> self)
			=> self
				.Select(item => new {member = item, seq = item.Type == EFE.VariantType.Object ? item.ToObject() as System.Collections.IEnumerable : null })
				.Select(item => new {item.member, vals = item.seq != null
						? item.seq.Cast<object>().Select(EFE.Variant.FromObject)
						: new[] { item.member }})
				.SelectMany(_ => _.vals, (_, val) => val);

		static IEnumerable<T> KeepExtremities<T>(this IEnumerable<T> source, EvalFn<T> eval, bool top)
			=> source.KeepExtremities(eval, top, false);

		/// <summary>
		/// Keeps the N items with the highest or lowest keys, N taken from args[1] of the first
		/// item only. The SortedList never holds more than N entries: after each Add the least
		/// extreme entry, at the end, is dropped. Survivors come back in source order via their
		/// stored index.
		/// </summary>
		static IEnumerable<T> KeepExtremities<T>(this IEnumerable<T> source, EvalFn<T> eval, bool top, bool _percent)
		{
			var sortedItems = new SortedList<EFE.Variant, OrderedItem<T>>(top ? OrderComparer.Descending : OrderComparer.Ascending);
			var index = 0;
			var top0 = 0L;
			var topNum = true;
			long total = 0;
			// Percent mode needs the total before the first evaluation, so the source is
			// materialized once and reused for the loop.
			if (_percent)
			{
				var src = source.ToList();
				total = src.Count;
				source = src;
			}
			foreach (var member in source)
			{
				var args = eval(member);
				if (topNum)
				{
					// Rounds to the nearest integer, ties to even: 25 percent of 10 items is 2.5,
					// kept as 2; 35 percent is 3.5, kept as 4.
					if (_percent)
						top0 = Convert.ToInt64((decimal)args[1] * total / 100);
					else
						top0 = (long)args[1];
					// A zero or negative count returns nothing; an empty source skips the loop and
					// returns an empty result.
					if (top0 <= 0)
						return Enumerable.Empty<T>();
					topNum = false;
				}
				var item = args[0];
				sortedItems.Add(item, new OrderedItem<T>(index++, member));
				// With top and N = 2 over keys 3, 9, 5: the list becomes [9, 3], then [9, 5, 3],
				// and 3 is removed.
				if (sortedItems.Count > top0)
					sortedItems.RemoveAt(sortedItems.Count - 1);
			}
			// Ranking only decides which items survive; orderby restores their source order.
			return
				from item in sortedItems.Values
				orderby item.Index
				select item.Item;
		}

		#endregion

		#endregion

		#region Filter applied to DataSet Parameters

		/// <summary>
		/// DataSet and DataRegion share the aggregate check and differ only in the message; any
		/// other scope value throws ArgumentOutOfRangeException.
		/// </summary>
		public static void Validate(IEnumerable<Filter> filters, Scope scope)
		{
			switch (scope)
			{
				case Scope.DataSet:
				case Scope.DataRegion:
					if (filters.Any(filter => FilterValidation.IsInvalidForRegion(filter)))
						throw new InvalidDefinitionException($"Aggregate functions cannot be used in { (scope == Scope.DataSet ? "data set" : "data region") } filters.");
					break;
				case Scope.Group:
					if (filters.Any(filter => FilterValidation.IsInvalidForGroup(filter)))
						throw new InvalidDefinitionException("Invalid expressions used in group filters.");
					break;
				default:
					throw new ArgumentOutOfRangeException(nameof(scope));
			}
		}

		/// <summary>
		/// The fast paths need every filter to be Equal with one value and the child data set to
		/// have no parameters. Otherwise each Expression is evaluated on the row with dataSet, and
		/// its Values on the row's ParentQueryContext with parentDataSet.
		/// </summary>
		static FilterFunc<T> MakeRegionFilterInParent<T>(Region region, DataSet dataSet, DataSet parentDataSet) where T : IQueryContext<T>
		{
			if (region.Filters.Length != 0 &&
				Array.TrueForAll(region.Filters, filter => filter.Op == Definitions.FilterOperator.Equal && filter.Values.Length == 1))
			{
				if (dataSet.Parameters == null || dataSet.Parameters.Length == 0)
				{
					if (region.Filters.Length == 1)
					{
						return MakeSingleFilteringFn<T>(region.Filters[0], dataSet, parentDataSet);
					}
					else
					{
						return MakeFilteringInParentFn<T>(region, dataSet, parentDataSet);
					}
				}
			}

			return Make<T>(region.Filters,
				fields => MakeFieldsFn<T>(fields, dataSet),
				fields =>
				{
					var parentFieldsFn = MakeFieldsFn<T>(fields, parentDataSet);
					return scope => parentFieldsFn(scope.ParentQueryContext);
				});
		}

		#region 1. Optimization for single filter

		static FilterFunc<T> MakeSingleFilteringFn<T>(Filter filter, DataSet dataSet, DataSet parentDataSet)
			where T : IQueryContext<T>
		{
			var fieldExp = filter.Expression;
			var fieldFn = MakeFieldFn<T>(fieldExp, dataSet);

			var valueExp = filter.Values[0];
			var cc = CompileContextFactory.MakeCompileContext(parentDataSet);
			var valueFn = Eval.Compile(valueExp, cc);

			// One-element arrays keep the map and key type across calls. The map is built from the
			// first call's source and reused afterwards, so the filter expects the same rows each
			// time, with only their parent context changing.
			Dictionary<EFE.Variant, List<T>>[] mem =
				new Dictionary<EFE.Variant, List<T>>[1];

			var keyType = new EFE.VariantType[1];

			return source =>
			{
				var map = mem[0] ??
					(mem[0] = MakeGroupsMem(source, fieldFn, keyType));
				// An empty source gives an empty map on the first call, which returns before
				// source.First is reached.
				if (map.Count == 0)
					return Array.Empty<T>();

				// The value is evaluated once, in the first row's parent context, and stands for
				// every row.
				var ctx = source.First().ParentQueryContext;
				var scope = valueFn(ctx);
				var t = keyType[0];
				// The parent value is converted to the field's type from the first row whose type
				// is not the default type, so that dictionary equality matches.
				if (scope.Type != t)
					scope = scope.ConvertTo(t);
				// The cached list itself is returned, so every call with that value gets the same
				// instance.
				if (map.TryGetValue(scope, out List<T> members))
					return members;
				return Enumerable.Empty<T>();
			};
		}

		/// <summary>
		/// Group source by fields that is used to compare with value.
		/// </summary>
		/// <param name="keyType">Used to convert the value's type as same as field's.</param>
		static Dictionary<EFE.Variant, List<T>> MakeGroupsMem<T>(
			IEnumerable<T> source, Func<T, EFE.Variant> field, EFE.VariantType[] keyType)
		{
			// Members with equal field values share one list, in source order; if every value has
			// the default type, keyType stays default.
			var map = new Dictionary<EFE.Variant, List<T>>();
			var flag = false;
			// keyType is shared with the caller's closure and is reset before it is filled. The
			// type of the first member whose type is not the default type is recorded.
			keyType[0] = default;
			foreach (var member in source)
			{
				var val = field(member);
				if (!flag && val.Type != default)
				{
					flag = true;
					keyType[0] = val.Type;
				}
				if (map.TryGetValue(val, out var list))
					list.Add(member);
				else
					map.Add(val, new List<T>(1) { member });
			}
			return map;
		}

		#endregion

		#region 2. Optimization for group filters

		/// <summary>
		/// The key is the array of all field values in filter order; a row is kept only when every
		/// position equals the matching parent value, giving the AND of the filters.
		/// </summary>
		static FilterFunc<T> MakeFilteringInParentFn<T>(Region region, DataSet dataSet, DataSet parentDataSet)
					where T : IQueryContext<T>
		{
			var fieldExps = Array.ConvertAll(region.Filters, filter => filter.Expression);
			var fieldFns = MakeFieldsFn<T>(fieldExps, dataSet);

			var valueExps = Array.ConvertAll(region.Filters, filter => filter.Values[0]);
			var cc = CompileContextFactory.MakeCompileContext(parentDataSet);
			var valueFns = Array.ConvertAll(valueExps, exp => Eval.Compile(exp, cc));

			var mem = new Dictionary<EFE.Variant[], List<T>>[1];

			var keyTypes = new EFE.VariantType[fieldExps.Length];

			return source =>
			{
				var map = mem[0] ?? (mem[0] = MakeGroupsMem(source, fieldFns, keyTypes));
				if (map.Count == 0)
					return Array.Empty<T>();

				var ctx = source.First().ParentQueryContext;
				// Each value is converted to the type recorded for its position so the array can
				// equal a stored key.
				var scope = Array.ConvertAll(valueFns, fn => fn(ctx));
				for (int i = 0; i < scope.Length; i++)
				{
					var t = keyTypes[i];
					if (scope[i].Type != t)
						scope[i] = scope[i].ConvertTo(keyTypes[i]);
				}
				if (map.TryGetValue(scope, out var members))
					return members;
				return Enumerable.Empty<T>();
			};
		}

		/// <summary>
		/// Group source by fields that is used to compare with value.
		/// </summary>
		/// <param name="keyTypes">Used to convert the value's type as same as field's.</param>
		static Dictionary<EFE.Variant[], List<T>> MakeGroupsMem<T>(
			IEnumerable<T> source, EvalFn<T> fields, EFE.VariantType[] keyTypes)
		{
			// Arrays compare by reference by default, so VariantArrayComparer supplies
			// element-wise equality.
			var map = new Dictionary<EFE.Variant[], List<T>>(new VariantArrayComparer<EFE.Variant>());
			var flag = false;
			for (var i = 0; i < keyTypes.Length; i++)
				keyTypes[i] = default;
			foreach (var member in source)
			{
				var vals = fields(member);
				// flag falls back to false while any position still has no recorded type, so rows
				// keep being inspected. Example: types [A, default] record position 0 only; a next
				// row with [A, B] fills position 1 and the scan stops.
				if (!flag)
				{
					flag = true;
					for (var i = 0; i < vals.Length; i++)
					{
						var val = vals[i];
						var t = val.Type;
						if (t != default)
							keyTypes[i] = t;
						else if (keyTypes[i] == default)
							flag = false;
					}
				}
				if (map.TryGetValue(vals, out var list))
					list.Add(member);
				else
					map.Add(vals, new List<T>(1) { member });
			}
			return map;
		}

		/// <summary>
		/// Equals compares element by element; the hash uses at most the first three elements,
		/// which stays consistent because equal arrays share them. [1, 2, 3, 4] and [1, 2, 3, 5]
		/// hash alike and are told apart by Equals.
		/// </summary>
		class VariantArrayComparer<T> : IEqualityComparer<T[]>
		{
			public bool Equals(T[] x, T[] y) => x.SequenceEqual(y);
			public int GetHashCode(T[] obj)
			{
				//Hashing function depends on the number of expressions in filters.
				if (obj.Length == 0)
					return 0;
				if (obj.Length == 1)
					return obj[0].GetHashCode();
				if (obj.Length == 2)
					return obj[0].GetHashCode() ^ obj[1].GetHashCode();
				return obj[0].GetHashCode() ^ obj[1].GetHashCode() ^ obj[2].GetHashCode();
			}
		}

		#endregion

		#endregion

		/// <summary>
		/// Makes a function that evaluates a single expression.
		/// </summary>
		/// <param name="field">Expression (field).</param>
		/// <param name="dataSet">DataSet definition to compile the expression.</param>
		public static Func<T, EFE.Variant> MakeFieldFn<T>(ExpressionInfo field, DataSet dataSet)
			where T: Eval.IContext
		{
			// Single-expression counterpart of MakeFieldsFn: compiled once, then run per scope.
			var ctx = CompileContextFactory.MakeCompileContext(dataSet);
			var fn = Eval.Compile(field, ctx);
			return scope => fn(scope);
		}
	}
}
