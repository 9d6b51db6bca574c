using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.Enterprise.Data.DataEngine.Extensions
{
	public static class MemoizeEnumerableExtensions
	{
		/// <summary>
		/// Returns IBuffer<TSource>, which is a sequence where its elements are generated on demand with the help of the specified source IEnumerable 
		/// but cached in order to making full iteration over the sequence, calling element by index or by foreach, or randomly,will be processed in one pass with the original IEnumerable.
		/// Usage scenarios:
		/// - when the original IEnumerable is an expensive iterator (with some calculations, acquires some locks, or goes to the other server, or something else);
		/// - when the IEnumerable should be iterated many times and should return the same result.
		/// - when it is neccessary to lock some resource (by making first iteration of the sequence)
		/// </summary>
		/// <typeparam name="TSource">The type of the elements of source.</typeparam>
		/// <param name="source">A sequence to memoize.</param>
		/// <returns>An IBuffer<TSource> that contains memoized version of the elements of the input sequence.</returns>
		public static IBuffer<TSource> Memoize<TSource>(this IEnumerable<TSource> source)
		{
			if (source == null) throw new System.ArgumentNullException(nameof(source));

			return new MemoizedReadOnlyList<TSource>(source);
		}

		private sealed class MemoizedReadOnlyList<T> : IBuffer<T>
		{
			/// <summary>
			/// Guards _list, _enumerator and _exception across concurrent first-pass enumerations.
			/// </summary>
			private readonly object _syncObj = new object();
			private List<T> _list;
			private IEnumerator<T> _enumerator;
			private bool _disposed;
			private bool _cached;
			private System.Exception _exception;

			public MemoizedReadOnlyList(IEnumerable<T> source)
			{
				if (source == null) throw new System.ArgumentNullException(nameof(source));
				// The source enumerator is taken once here; all readers share it, so the source is
				// read only a single time.
				_enumerator = source.GetEnumerator();
			}

			public IEnumerator<T> GetEnumerator()
			{
				if (_disposed)
					throw new System.ObjectDisposedException(string.Empty);

				if (!_cached)
				{
					// no locks intentionally - allowed to execute multiple simultaneous enumerations at the first pass.
					return GetLiveEnumerator();
				}
				return GetCachedEnumerator();
			}

			private IEnumerator<T> GetLiveEnumerator()
			{
				int idx = 0;
				while (true)
				{
					// Items already cached by any reader are served first; only past the cached
					// end does this reader pull a new item.
					if (TryGetItem(idx, out T current))
					{
						yield return current;
						++idx;
						continue;
					}

					CacheItem();

					if (TryGetItem(idx, out T current1))
					{
						yield return current1;
						++idx;
					}
					else
					{
						// If another reader cached the item or the source has not finished, the
						// loop rereads; it ends only once the source is exhausted.
						if (_cached)
							break;
					}
				}
			}

			private bool TryGetItem(int index, out T p)
			{
				lock (_syncObj)
				{
					if (_list != null && index < _list.Count)
					{
						p = _list[index];
						return true;
					}
				}
				p = default(T);
				return false;
			}

			private IEnumerator<T> GetCachedEnumerator() => _list?.GetEnumerator() ?? Enumerable.Empty<T>().GetEnumerator();

			private void CacheItem()
			{
				if (_cached) return;

				lock (_syncObj)
				{
					// retrieve exception
					if (_exception != null)
						throw _exception;

					// A null enumerator means the source was finished or disposed; a finished
					// source has nothing more to read, a disposed buffer cannot be read.
					if (_enumerator == null)
					{
						if (!_cached)
							throw new ObjectDisposedException(string.Empty);
						return;
					}

					try
					{
						if (!_enumerator.MoveNext())
						{
							_cached = true;
							_list?.TrimExcess();
							DisposeUnderlying();
							return;
						}
					}
					catch(System.Exception e)
					{
						_exception = e;
						_list?.TrimExcess();
						DisposeUnderlying();
						throw;
					}

					if (_list == null)
						_list = new List<T>();
					_list.Add(_enumerator.Current);
				}
			}

			private void DisposeUnderlying()
			{
				if (_enumerator == null) return;
				_enumerator.Dispose();
				_enumerator = null;
			}

			IEnumerator IEnumerable.GetEnumerator()
			{
				if (_disposed)
					throw new ObjectDisposedException(string.Empty);

				return GetEnumerator();
			}

			public int Count
			{
				get
				{
					// Before full caching, Count enumerates the whole sequence, which caches every
					// item as a side effect.
					return !_cached ? this.Count() : _list?.Count ?? 0;
				}
			}

			public void BufferizeAll()
			{
				while (!_cached)
					CacheItem();
			}

			public T this[int i]
			{
				get
				{
					if (_cached)
						return _list[i];

					// A partly cached list can answer lower indexes without touching the source.
					if (_list != null && i < _list.Count)
						return _list[i];
   
					do
					{
						CacheItem();
						if (_list != null && i < _list.Count)
						{
							return _list[i];
						}
					} while (!_cached);

					// Reached only after the source is exhausted with fewer than i + 1 items.
					throw new IndexOutOfRangeException();
				}
			}

			public void Dispose()
			{
				if (_disposed)
					return;
				lock (_syncObj)
				{
					DisposeUnderlying();
					_list?.Clear();
					_list = null;
				}
				_disposed = true;
			}

		}
	}
}
