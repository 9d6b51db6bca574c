/*
 * Supplies dictionaries that can be read but not changed. DictionaryFactory.Empty hands back one
 * shared empty instance for each key and value type. ReadOnlyDictionaryWrapper forwards every
 * lookup, count, copy and enumeration to an inner dictionary. Every mutating member is an explicit
 * interface implementation that throws NotSupportedException, so writes only compile through an
 * IDictionary or ICollection reference and then fail at run time.
 */
using System.Linq;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    internal static class DictionaryFactory
    {
        /// <summary>
        /// Each call for the same TKey and TValue returns the same object, because the static field
        /// exists once per closed generic type; it stays empty because every write path on the
        /// wrapper throws.
        /// </summary>
        public static System.Collections.Generic.IDictionary<TKey, TValue> Empty<TKey, TValue>()
        {
        	return ReadOnlyDictionaryWrapper<TKey, TValue>.Empty;
        }
    }

    internal class ReadOnlyDictionaryWrapper<TKey, TValue> : System.Collections.Generic.IDictionary<TKey, TValue>, System.Collections.Generic.ICollection<System.Collections.Generic.KeyValuePair<TKey, TValue>>, System.Collections.Generic.IEnumerable<System.Collections.Generic.KeyValuePair<TKey, TValue>>, System.Collections.IEnumerable
    {
        /// <summary>
        /// Built with the parameterless constructor, so its inner dictionary is never exposed and
        /// nothing can add to it.
        /// </summary>
        internal static readonly System.Collections.Generic.IDictionary<TKey, TValue> Empty = new ReadOnlyDictionaryWrapper<TKey, TValue>();
        private readonly System.Collections.Generic.IDictionary<TKey, TValue> inner;

        public ReadOnlyDictionaryWrapper()
        {
        	inner = new System.Collections.Generic.Dictionary<TKey, TValue>();
        }

        /// <summary>
        /// Keeps the reference rather than copying it, so later changes made through the original
        /// dictionary show up through this wrapper.
        /// </summary>
        public ReadOnlyDictionaryWrapper(System.Collections.Generic.IDictionary<TKey, TValue> dictionary)
        {
        	inner = dictionary;
        }

        void System.Collections.Generic.IDictionary<TKey, TValue>.Add(TKey key, TValue value)
        {
        	throw CreateReadOnlyException();
        }

        public bool ContainsKey(TKey key)
        {
        	return inner.ContainsKey(key);
        }

        public System.Collections.Generic.ICollection<TKey> Keys => inner.Keys;

        bool System.Collections.Generic.IDictionary<TKey, TValue>.Remove(TKey key)
        {
        	throw CreateReadOnlyException();
        }

        public bool TryGetValue(TKey key, out TValue value)
        {
        	return inner.TryGetValue(key, out value);
        }

        public System.Collections.Generic.ICollection<TValue> Values => inner.Values;

        public TValue this[TKey key] => inner[key];

        /// <summary>
        /// The public indexer above is get-only, and this explicit version satisfies IDictionary by
        /// reading through it and throwing on assignment.
        /// </summary>
        TValue System.Collections.Generic.IDictionary<TKey, TValue>.this[TKey key]
        {
        	get => this[key];
        	set => throw CreateReadOnlyException();
        }

        void System.Collections.Generic.ICollection<System.Collections.Generic.KeyValuePair<TKey, TValue>>.Add(System.Collections.Generic.KeyValuePair<TKey, TValue> item)
        {
        	throw CreateReadOnlyException();
        }

        void System.Collections.Generic.ICollection<System.Collections.Generic.KeyValuePair<TKey, TValue>>.Clear()
        {
        	throw CreateReadOnlyException();
        }

        public bool Contains(System.Collections.Generic.KeyValuePair<TKey, TValue> item)
        {
        	return inner.Contains(item);
        }

        public void CopyTo(System.Collections.Generic.KeyValuePair<TKey, TValue>[] array, int arrayIndex)
        {
        	inner.CopyTo(array, arrayIndex);
        }

        public int Count => inner.Count;
        /// <summary>
        /// Reported as true so that callers checking ICollection.IsReadOnly can avoid the write
        /// members, which all throw here.
        /// </summary>
        public bool IsReadOnly => true;

        bool System.Collections.Generic.ICollection<System.Collections.Generic.KeyValuePair<TKey, TValue>>.Remove(System.Collections.Generic.KeyValuePair<TKey, TValue> item)
        {
        	throw CreateReadOnlyException();
        }

        public System.Collections.Generic.IEnumerator<System.Collections.Generic.KeyValuePair<TKey, TValue>> GetEnumerator()
        {
        	return inner.GetEnumerator();
        }

        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
        {
        	return GetEnumerator();
        }

        private static System.Exception CreateReadOnlyException()
        {
        	return new System.NotSupportedException("This dictionary is read-only");
        }
    }
}
