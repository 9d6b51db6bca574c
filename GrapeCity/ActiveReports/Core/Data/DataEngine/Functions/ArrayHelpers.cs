using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
	/// <summary>
	/// Element-wise comparison and hashing of lists.
	/// </summary>
	internal static class ArrayHelpers
	{
		/// <summary>
		/// Checks element by element if <paramref name="arr"/> is applicable to <paramref name="other"/>.
		/// </summary>
		public static bool ArrIsApplicable<T>(T[] arr, T[] other)
		{
			return IsApplicable(arr, other);
		}

		/// <summary>
		/// Checks element by element if <paramref name="arr"/> is applicable to <paramref name="other"/>.
		/// Elements that are not <see cref="IApplicable{T}"/> are compared by equality.
		/// </summary>
		public static bool IsApplicable<T>(this IList<T> arr, IList<T> other)
		{
			// Two null lists count as applicable; a null against a non-null list does not.
			if (arr == null)
			{
				return other == null;
			}

			if (other == null || arr.Count != other.Count)
			{
				return false;
			}

			for (int index = 0; index < arr.Count; index++)
			{
				// Elements that implement IApplicable use their own looser check; all other
				// elements must be equal.
				var applicable = arr[index] as IApplicable<T>;
				bool matches = applicable != null
					? applicable.IsApplicable(other[index])
					: Equals(arr[index], other[index]);
				if (!matches)
				{
					return false;
				}
			}

			return true;
		}

		/// <summary>
		/// Checks if two arrays are equal element by element.
		/// </summary>
		public static bool ArrEq<T>(T[] arr, T[] other)
		{
			return SequenceEquals(arr, other);
		}

		/// <summary>
		/// Checks if two lists are equal element by element.
		/// Elements that are <see cref="IEquatable{T}"/> are compared with their typed equality.
		/// </summary>
		public static bool SequenceEquals<T>(this IList<T> arr, IList<T> other)
		{
			// Two null lists are equal, and lists of different length are never equal.
			if (arr == null)
			{
				return other == null;
			}

			if (other == null || arr.Count != other.Count)
			{
				return false;
			}

			for (int index = 0; index < arr.Count; index++)
			{
				// Typed equality runs on the left element only, so a null element on the left
				// falls back to the static Equals.
				var equatable = arr[index] as IEquatable<T>;
				bool matches = equatable != null
					? equatable.Equals(other[index])
					: Equals(arr[index], other[index]);
				if (!matches)
				{
					return false;
				}
			}

			return true;
		}

		/// <summary>
		/// Combines the hash codes of the non-null elements of the list.
		/// </summary>
		public static int EvalHashCode<T>(IList<T> list)
		{
			// XOR ignores order, so [a, b] and [b, a] hash the same, and any element that appears
			// twice cancels out to 0. Null elements are skipped, and a null list throws.
			int hash = 0;
			foreach (var item in list)
			{
				if (item != null)
				{
					hash ^= item.GetHashCode();
				}
			}

			return hash;
		}
	}
}
