using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions {
	internal static class IntersectExtensions {
		/// <summary>
		/// Intersection operation for two sequences of ordered by Index items.
		/// </summary>
		/// <param name="first"> First sequence</param>
		/// <param name="second">Second sequence</param>
		/// <returns>New sequence of intersection</returns>
		public static IEnumerable<QueryContext.ForkableContext> Intersect(
			this IReadOnlyList<QueryContext.ForkableContext> first, IReadOnlyList<QueryContext.ForkableContext> second) {
			if(first.Count == 0 || second.Count == 0)
				return Enumerable.Empty<QueryContext.ForkableContext>();

			// When the counts differ by more than 100, a binary search per item of the shorter
			// list is used; otherwise a linear merge of both lists.
			if(Math.Abs(first.Count - second.Count) > 100)
				return first.BinarySearchIntersect(second);

			return first.MergeIntersect(second);
		}

		/// <summary>
		/// Intersect two ordered by Index sequence using moving window method.
		/// </summary>
		/// <param name="first">First ordered sequence.</param>
		/// <param name="second">Second ordered sequence.</param>
		/// <returns>New ordered sequence of intersection with no duplicates.</returns>
		private static IEnumerable<QueryContext.ForkableContext> MergeIntersect(
			this IReadOnlyList<QueryContext.ForkableContext> first, IReadOnlyList<QueryContext.ForkableContext> second) {
			int i = 0;
			int j = 0;
			int yielded = 0;
			int lastIndex = 0;

			while(i < first.Count && j < second.Count) {
				var item1 = first[i];
				var item2 = second[j];
				int index1 = item1.Index;
				int index2 = item2.Index;

				// Equal indexes advance both lists, so a duplicate index present in both lists can
				// match again; yielded and lastIndex drop the repeat.
				if(index1 == index2) {
					// cut duplicates
					bool cut = yielded != 0 && index1 == lastIndex;

					if(!cut) {
						++yielded;
						lastIndex = index1;
						yield return item1;
					}

					++i;
					++j;
				}
				else if(index1 < index2)
					++i;
				else
					++j;
			}
		}

		/// <summary>
		/// Intersect two ordered by Index sequence using find method.
		/// </summary>
		/// <param name="first">First ordered sequence.</param>
		/// <param name="second">Second ordered sequence.</param>
		/// <returns>New ordered sequence of intersection with no duplicates.</returns>
		private static IEnumerable<QueryContext.ForkableContext> BinarySearchIntersect(
			this IReadOnlyList<QueryContext.ForkableContext> first, IReadOnlyList<QueryContext.ForkableContext> second) {
			// Start with smallest
			if(first.Count > second.Count) {
				var temp = second;
				second = first;
				first = temp;
			}

			int start = 0;
			int count = second.Count;

			for(int i = 0; i < first.Count; ++i) {
				var item1 = first[i];

				int index = second.BinarySearch(start, count - start, item1);
				if(index < 0)
					continue;

				// Both lists are ordered by Index, so later items cannot match before this
				// position; the search window shrinks to second[start..].
				start = index;
				if(i != 0 && first[i - 1].Index == item1.Index)
					continue;

				yield return item1;
			}
		}

		/// <summary>
		/// binary search for items indexses.
		/// </summary>
		/// <param name="list">The searching sequence.</param>
		/// <param name="start">Start index.</param>
		/// <param name="count">Items count. List[start + count] should not be out of range</param>
		/// <param name="item">The item to search.</param>
		/// <returns>Returns index of an item to search in the list or the bitwise complement of x if the item does not exist, where x is first element with index greater than the item index.</returns>
		private static int BinarySearch(
			this IReadOnlyList<QueryContext.ForkableContext> list,
			int start, int count, QueryContext.ForkableContext item) {
			int min = start, max = start + count - 1;

			while(min <= max) {
				// Written as min + half the gap so that min + max cannot overflow int.
				int mid = min + ((max - min) >> 1);
				int idx = list[mid].Index;
				int itemIndex = item.Index;

				if(idx == itemIndex)
					return mid;
				if(idx < itemIndex)
					min = mid + 1;

				else
					max = mid - 1;
			}
			// The complement is always negative, which the caller tests to mean not found; ~min
			// gives the insertion point.
			return ~min;
		}
	}
}
