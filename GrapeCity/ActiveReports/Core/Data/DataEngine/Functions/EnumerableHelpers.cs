using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions {
	internal static class EnumerableHelpers {
		/// <summary>
		/// Argument checking is done here, not in the iterator, so a null source fails at call time
		/// rather than on first enumeration.
		/// </summary>
		public static IEnumerable<T> UnwrapExceptionIf<T, TOuterException>(
			this IEnumerable<T> source, Func<TOuterException, bool> predicate = null)
			where TOuterException : Exception {
			if(source == null)
				throw new ArgumentNullException(nameof(source));

			return UnwrapExceptionIfIterator<T, TOuterException>(source, predicate);
		}

		private static IEnumerable<T> UnwrapExceptionIfIterator<T, TOuterException>(
			IEnumerable<T> source, Func<TOuterException, bool> predicate)
			where TOuterException : Exception {
			IEnumerator<T> enumerator;
			try {
				enumerator = source.GetEnumerator();
			}
			catch(TOuterException e) {
				if(predicate != null && !predicate(e))
					throw;

				// no inner exception - rethrow outer.
				if(e.InnerException == null) {
					throw;
				}

				// GetEnumerator is retried once; a failure rejected by the predicate propagates
				// as is, otherwise the newest outer error that has an inner one replaces e.
				while(true) {
					try {
						enumerator = source.GetEnumerator();
					}
					catch(TOuterException toe) {
						if(predicate != null && !predicate(toe))
							throw;

						if(toe.InnerException != null)
							e = toe;
						throw e.InnerException;
					}

					// we failed to get enumerator an inner exception - throw the inner.
					throw e.InnerException;
				}
			}

			try {
				while(true) {
					bool moveNext = false;
					{
						try {
							moveNext = enumerator.MoveNext();
						}
						catch(TOuterException e) {
							if(predicate != null && !predicate(e))
								throw;

							// no inner exception - rethrow outer.
							if(e.InnerException == null)
								throw;

							// Retries MoveNext on the same enumerator until it succeeds or ends;
							// any error that is not a matching TOuterException propagates
							// unchanged.
							while(true) {
								try {
									enumerator.MoveNext();
								}
								catch(Exception toe) {
									// When MoveNext succeeds or ends after an earlier failure, the
									// last matching error's inner exception is thrown rather than an
									// item being yielded or the sequence ending.
									e = toe as TOuterException;
									if(e == null || (predicate != null && !predicate(e)))
										throw;

									continue;
								}

								// we failed to advance the enumerator and have an inner exception - throw the inner.
								throw e.InnerException;
							}
						}
					}

					if(!moveNext)
						break;

					yield return enumerator.Current;
				}
			}
			finally {
				enumerator.Dispose();
			}
		}

		/// <summary>
		/// Generates a sequence by sequentially applying generateNext to item.
		/// </summary>
		/// <param name="item">Item used to sequentially generate new items.</param>
		/// <param name="generateNext">Specified method sequentially applies to item.</param>
		/// <typeparam name="T">The type of the elements of item.</typeparam>
		/// <returns>Sequence of items</returns>
		internal static IEnumerable<T> Iterate<T>(this T item, Func<T, T> generateNext) {
			T next = item;
			// A null item ends the sequence, so a null starting item yields nothing and
			// generateNext is never called with null.
			while(next != null) {
				yield return next;
				next = generateNext(next);
			}
		}
	}
}
