/*
 * Wraps a one-argument function so each distinct argument is computed once and later calls are
 * answered from a dictionary captured by the returned delegate; the optional mode guards that
 * dictionary with a lock.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters
{
	internal static class MemoizeExtensions
	{
		public static Func<T, TResult> Memoize<T, TResult>(this Func<T, TResult> func, bool threadSafe = false)
		{
			var Cache = new Dictionary<T, TResult>();

			return threadSafe ? (Func<T, TResult>) GetOrAddThreadSafe : GetOrAdd;

			TResult GetOrAddThreadSafe(T arg)
			{
				TResult result;

				lock (Cache)
				{
					if (Cache.TryGetValue(arg, out result))
					{
						return result;
					}
				}

				// Runs outside the lock, so concurrent first calls with one argument may each run
				// func, and the indexer keeps the last result.
				result = func(arg);

				lock (Cache)
				{
					Cache[arg] = result;
				}

				return result;
			}

			TResult GetOrAdd(T arg)
			{
				if (Cache.TryGetValue(arg, out var result))
				{
					return result;
				}

				result = func(arg);

				Cache.Add(arg, result);

				return result;
			}
		}
	}
}
