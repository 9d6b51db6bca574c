/*
 * Extension helpers for walking sequences and trees: depth-first flattening, chain following,
 * first/last flags, zipping with an index, pairing each element with its successor, and index
 * tagging through OrderedItem. Results are lazy, so nothing runs until they are enumerated.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.Enterprise.Data.Expressions.Tools
{
    [Obsolete("Will be internal. Write your own.")]
    public static class EnumerableExtensions
    {
        /// <summary>
        /// Pre-order depth-first walk: each item is yielded, then all its descendants, before the
        /// next sibling; for roots A and B where A has child C, the order is A, C, B.
        /// </summary>
        public static IEnumerable<T> Flatten<T>(this IEnumerable<T> source, Func<T, IEnumerable<T>> childSelector)
        {
            foreach (T item in source)
            {
                yield return item;
                foreach (T subItem in childSelector(item).Flatten(childSelector))
                {
                    yield return subItem;
                }
            }
        }

        /// <summary>
        /// Same walk from a single root, which is yielded first.
        /// </summary>
        public static IEnumerable<T> Flatten<T>(this T source, Func<T, IEnumerable<T>> childSelector)
        {
            yield return source;

            foreach (T subItem in childSelector(source).Flatten(childSelector))
            {
                yield return subItem;
            }
        }

        /// <summary>
        /// Follows a chain such as parent links, yielding source first and stopping once
        /// childSelector returns null.
        /// </summary>
        public static IEnumerable<T> Flatten<T>(this T source, Func<T, T> childSelector)
        {
            T item = source;
            do
            {
                yield return item;
                item = childSelector(item);
            }
            while (item != null);
        }

        /// <summary>
        /// Reads one element ahead to know whether the current one is last; [a,b,c] gives
        /// (a,true,false), (b,false,false), (c,false,true), a single item gets both flags true, and
        /// an empty source yields nothing.
        /// </summary>
        public static IEnumerable<TR> Select<T, TR>(this IEnumerable<T> items, Func<T, bool, bool, TR> selector)
        {
            using (IEnumerator<T> enumerator = items.GetEnumerator())
            {
                bool isFirst = true;
                bool isLast = false;
                // After the first pass the lookahead has already advanced the enumerator, so
                // MoveNext is skipped here.
                while (!isFirst || enumerator.MoveNext())
                {
                    T item = enumerator.Current;
                    isLast = !enumerator.MoveNext();
                    yield return selector(item, isFirst, isLast);

                    isFirst = false;

                    if (isLast)
                    {
                        break;
                    }
                }
            }
        }

        public static IEnumerable<TR> ZipEx<T1, T2, TR>(this IEnumerable<T1> first, IEnumerable<T2> second, Func<T1, T2, TR> selector)
        {
            return ZipEx<T1, T2, TR>(first, second, (i, f, s) => selector(f, s));
        }

        /// <summary>
        /// Because this is an iterator, the null checks run only when enumeration starts, not at
        /// the call. Pairs stop at the shorter sequence, and the index counts from zero.
        /// </summary>
        public static IEnumerable<TR> ZipEx<T1, T2, TR>(this IEnumerable<T1> first, IEnumerable<T2> second, Func<int, T1, T2, TR> selector)
        {
            if (first == null)
            {
                throw new ArgumentNullException("first");
            }

            if (second == null)
            {
                throw new ArgumentNullException("second");
            }

            if (selector == null)
            {
                throw new ArgumentNullException("selector");
            }

            int i = 0;
            using (IEnumerator<T1> enumerator1 = first.GetEnumerator())
            using (IEnumerator<T2> enumerator2 = second.GetEnumerator())
            {
                while (enumerator1.MoveNext() && enumerator2.MoveNext())
                {
                    yield return selector(i++, enumerator1.Current, enumerator2.Current);
                }
            }
        }

        public static IEnumerable<OrderedItem<T>> AsIndexed<T>(this IEnumerable<T> items)
        {
            // Uses the indexed LINQ Select, so indexes start at zero.
            return items.Select((arg1, i1) => new OrderedItem<T>(i1, arg1));
        }

        public static OrderedItem<T> WithIndex<T>(this T item, int index)
        {
            return new OrderedItem<T>(index, item);
        }

        public static IEnumerable<T> Repeat<T>(this T item, int times)
        {
            // Zero or negative times yields nothing.
            while (times-- > 0)
            {
                yield return item;
            }
        }

        /// <summary>
        /// Pairs each element with its successor and the last with default(TSource): [1,2,3] gives
        /// (1,2), (2,3), (3,0); empty input yields nothing.
        /// </summary>
        public static IEnumerable<TResult> SelectWithNext<TSource, TResult>(this IEnumerable<TSource> source, Func<TSource, TSource, TResult> projection)
        {
            using (var enumerator = source.GetEnumerator())
            {
                if (!enumerator.MoveNext())
                    yield break;

                var previous = enumerator.Current;

                while (enumerator.MoveNext())
                {
                    yield return projection(previous, enumerator.Current);
                    previous = enumerator.Current;
                }

                yield return projection(previous, default(TSource));
            }
        }
    }

    public struct OrderedItem<T>
    {
        public readonly int Index;
        public readonly T Item;

        public OrderedItem(int index, T item)
        {
            Index = index;
            Item = item;
        }
    }
}
