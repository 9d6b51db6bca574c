/*
 * Turns a group's recursive parent setting into a function that lists items depth-first, each
 * paired with its nesting level. MakeFn finds which aggregate slots hold the group key and the
 * parent key, and returns a LevelFn that reads both values from each item's scope. BuildLevels
 * pairs each item with its key and parent key, clears the parent of items flagged as cycle members
 * so they become roots, and groups children by parent key. It then starts from the roots and calls
 * EnumerateLevels, which yields each item at its level and then all of its descendants.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using GrapeCity.Enterprise.Data.DataEngine;
using GrapeCity.Enterprise.Data.DataEngine.Aggregates;
using GrapeCity.Enterprise.Data.DataEngine.Definitions;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    internal static class RecursiveHierarchy
    {
        public delegate IEnumerable<KeyValuePair<int, T>> LevelFn<T>(IEnumerable<T> items, Func<T, DataTree<Aggregate>.Scope> getScope);
        /// <summary>
        /// Returns null when there is no group, no parent expression, or the key and the parent
        /// read the same aggregate index. GetAggregateIndex throws InvalidOperationException when
        /// either expression is not a plain GetAggregate call.
        /// </summary>
        public static LevelFn<T> MakeFn<T>(Group grp)
        {
            if (grp == null || grp.Parent.IsNullOrEmpty())
                return null;
            var keyIdx = GetAggregateIndex(grp.GroupExpressions[0]);
            var parentIdx = GetAggregateIndex(grp.Parent);
            if (keyIdx == parentIdx)
                return null;
            return (items, getScope) =>
                {
                    // The getters read the Variant stored at the fixed aggregate index in each
                    // item's scope.
                    var keyFn = MakeValueGetter(getScope, keyIdx);
                    var parentKeyFn = MakeValueGetter(getScope, parentIdx);
                    return BuildLevels(items, keyFn, parentKeyFn);
                };
        }
        private static Func<T0,Variant> MakeValueGetter<T0>(Func<T0, DataTree<Aggregate>.Scope> getScope, int fieldIndex)
        {
            return rec => getScope(rec).Values[fieldIndex].GetValue();
        }
        /// <summary>
        /// Accepts only an unqualified call named GetAggregate, matched without regard to case. Its
        /// first argument is evaluated as a constant and converted with the invariant culture, so
        /// GetAggregate(3) gives 3.
        /// </summary>
        private static int GetAggregateIndex(ExpressionInfo expr)
        {
            var fn = expr as FunctionExpressionInfo;
            if (fn == null || fn.Qualifier != null)
                throw new InvalidOperationException();
            if (!string.Equals(fn.MethodName, "GetAggregate", StringComparison.OrdinalIgnoreCase))
                throw new InvalidOperationException();
            var idx = Convert.ToInt32(fn.Arguments[0].EvalConst(), CultureInfo.InvariantCulture);
            return idx;
        }
        /// <summary>
        /// ParentKey is nullable so that null can mark an item that must be treated as a root.
        /// </summary>
        private struct Entry<TKey, T>
            where TKey : struct
        {
            public readonly TKey Key;
            public readonly TKey? ParentKey;
            public readonly T Data;
            public Entry(TKey key, TKey? parentKey, T data)
            {
                Key = key;
                ParentKey = parentKey;
                Data = data;
            }
        }
        /// <summary>
        /// Keeps the item order and replaces each flagged entry with a copy whose parent is null,
        /// which breaks the cycle at that key.
        /// </summary>
        private static IEnumerable<Entry<TKey, T>> DetachCircularItems<TKey, T>(IEnumerable<Entry<TKey, T>> src)
            where TKey : struct
        {
            var items = src.ToArray();
            var circular = FindCircularKeys(items);
            for (var i = 0; i < items.Length; i++)
            {
                if (circular.Contains(items[i].Key))
                {
                    var m = items[i];
                    items[i] = new Entry<TKey,T>(m.Key, null, m.Data);
                }
            }
            return items;
        }
        /// <summary>
        /// Flags the already visited key that an item's upward walk returns to, so a cycle member
        /// is flagged even when the walk starts outside the cycle. Keys reached by earlier walks go
        /// into fullSet and end later walks, so usually one key per cycle is flagged. For 1→2 and
        /// 2→1, the walk from 1 visits 2 and then meets 1 again, so 1 is flagged. The walk from 2
        /// stops at 1, which is already in fullSet.
        /// </summary>
        private static HashSet<TKey> FindCircularKeys<TKey, T>(IEnumerable<Entry<TKey, T>> src)
            where TKey : struct
        {
            var items = src.ToArray();
            // ToDictionary throws if two items share a key.
            var lookup = items.ToDictionary(i => i.Key, i => i);
            var fullSet = new HashSet<TKey?>();
            var badKeys = new HashSet<TKey>();
            foreach (var i in items)
            {
                var set = new HashSet<TKey?>{ i.Key };
                var parent = i;
                // A walk ends at an item with no parent, at a parent key that no item has, or at a
                // key that an earlier walk already reached.
                while (parent.ParentKey.HasValue &&
                    lookup.ContainsKey(parent.ParentKey.Value) &&
                    !fullSet.Contains(parent.ParentKey))
                {
                    if (set.Contains(parent.ParentKey))
                    {
                        badKeys.Add(parent.ParentKey.Value);
                        break;
                    }
                    parent = lookup[parent.ParentKey.Value];
                    set.Add(parent.Key);
                }
                foreach (var del in set)
                    fullSet.Add(del);
            }
            return badKeys;
        }

        internal static IEnumerable<KeyValuePair<int, T0>> BuildLevels<T0, T1>(IEnumerable<T0> src, Func<T0, T1> keyFn, Func<T0, T1> parentKeyFn)
            where T1 : struct
        {
            // parentKeyFn returns a non-nullable T1, so every ParentKey has a value here; only
            // DetachCircularItems sets it to null.
            var items = src.Select(r => new Entry<T1,T0>(keyFn(r), parentKeyFn(r), r)).ToList();
            // With zero or one item there is no hierarchy, so the item is returned at level 0 and
            // the cycle check is skipped.
            if (items.Count <= 1)
                return items.Select(m => new KeyValuePair<int,T0>(0, m.Data));
            items = DetachCircularItems(items).ToList();
            // Each child list keeps the items in their source order.
            var groups = items.Where(m => m.ParentKey.HasValue).GroupBy(m => m.ParentKey).Where(g=>g.Key.HasValue).
                ToDictionary(g => g.Key.Value, g => g.ToList());
            var lookup = items.ToDictionary(m => m.Key, m => m);
            // Roots are items with a null parent or a parent key that no item has. For example,
            // with 1→0, 2→1 and 3→2, key 0 is absent, so 1 is at level 0, 2 at level 1 and 3 at
            // level 2.
            return items.Where(m => !m.ParentKey.HasValue || !lookup.ContainsKey(m.ParentKey.Value)).EnumerateLevels(groups, 0);
        }
        /// <summary>
        /// This is lazy, but takes the root for granted, i.e. items must be root
        /// </summary>
        [System.Diagnostics.Contracts.Pure]
        private static IEnumerable<KeyValuePair<int, T0>> EnumerateLevels<T0, T1>(this IEnumerable<Entry<T1, T0>> items, IDictionary<T1,List<Entry<T1,T0>>> groups, int level)
            where T1 : struct
        {
            // A leaf has no entry in groups, so children arrives as null and yields nothing.
            foreach (var item in items ?? Enumerable.Empty<Entry<T1, T0>>())
            {
                yield return new KeyValuePair<int, T0>(level, item.Data);
                var children = GetValueOrDefault(groups, item.Key);
                // Each level adds one nested iterator, so recursion depth equals tree depth.
                foreach (var child in EnumerateLevels(children, groups, level + 1))
                    yield return child;
            }
        }
        /// <summary>
        /// For a missing key it returns default(T1), which is null for the List values used here.
        /// </summary>
        private static T1 GetValueOrDefault<T0, T1>(IDictionary<T0, T1> dict, T0 k)
        {
            T1 child;
            return dict.TryGetValue(k, out child) ? child : default(T1);
        }
    }
}
