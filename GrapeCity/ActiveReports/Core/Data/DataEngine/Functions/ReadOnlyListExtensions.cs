/*
 * Turns any sequence into an IReadOnlyList while copying as little as possible. A sequence that
 * already is one is returned as the same object, an IList is wrapped without copying, and only
 * other sequences are enumerated once into a new List.
 */
using System.Linq;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    internal static class ReadOnlyListExtensions
    {
        public static System.Collections.Generic.IReadOnlyList<T> ToReadOnlyList<T>(this System.Collections.Generic.IEnumerable<T> list)
        {
            // For example, an array or List<T> comes back unchanged, while a LINQ query runs here
            // exactly once. A null argument falls through both casts to Enumerable.ToList, which
            // throws ArgumentNullException.
            return list as System.Collections.Generic.IReadOnlyList<T> ?? new ReadOnlyListExtensions.ReadOnlyListWrapper<T>(list as System.Collections.Generic.IList<T> ?? System.Linq.Enumerable.ToList(list));
        }

        private class ReadOnlyListWrapper<T> : System.Collections.Generic.IReadOnlyList<T>, System.Collections.Generic.IReadOnlyCollection<T>, System.Collections.Generic.IEnumerable<T>, System.Collections.IEnumerable
        {
            private readonly System.Collections.Generic.IList<T> items;

            System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
            {
                return this.GetEnumerator();
            }

            public ReadOnlyListWrapper(System.Collections.Generic.IList<T> list)
            {
                this.items = list;
            }

            public System.Collections.Generic.IEnumerator<T> GetEnumerator()
            {
                return this.items.GetEnumerator();
            }

            public int Count => this.items.Count;
            public T this[int index] => this.items[index];
        }
    }
}
