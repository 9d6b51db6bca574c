using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.Enterprise.Data.DataEngine.DataProcessing
{
	/// <summary>
	/// Extension methods supporting processing of Tablix structures
	/// </summary>
	public static class TablixExtensions
	{
		/// <summary>
		/// DFS-flattening of Tablix hierarchy moving down to leaf nodes
		/// </summary>
		/// <typeparam name="T">Item of Tablix tree that implements Tablix tree node</typeparam>
		/// <param name="isLeaf">Returns <c>true</c> if passed Tablix node is <em>Tablix detail cell</em></param>
		/// <param name="getChildren">
		/// Returns a sequence of child members for given <c>TablixNode</c>.
		/// Sequence of members must not be empty.
		/// </param>
		/// <param name="leavesFirst">
		/// If <c>true</c>, then first the leaves will be enumerated,
		/// otherwise members are enumerated in their original order.
		/// </param>
		public static IEnumerable<T> CollectLeafNodes<T>(this IEnumerable<T> members,
			Func<T, bool> isLeaf, Func<T, IEnumerable<T>> getChildren, bool leavesFirst = false)
		{
			// Leaves of this level are yielded before any subtree is expanded, and the same rule
			// applies at every depth, so siblings' leaves always precede their nested leaves.
			if (leavesFirst)
			{
				foreach (var m in members.Where(m => isLeaf(m)))
				{
					yield return m;
				}
				// The member sequence is enumerated twice here, so it should be re-enumerable and
				// isLeaf should give the same answer both times.
				foreach (var member in members.Where(m => !isLeaf(m)))
				{
					foreach (var memberCell in CollectLeafNodes(getChildren(member), isLeaf, getChildren, true))
					{
						yield return memberCell;
					}
				}
			}
			else
			{
				// Plain depth-first order: each member yields itself if a leaf, otherwise its
				// leaves in place before moving to the next sibling.
				foreach (var member in members)
				{
					if (isLeaf(member))
					{
						yield return member;
						continue;
					}
					foreach (var memberCell in CollectLeafNodes(getChildren(member), isLeaf, getChildren, false))
					{
						yield return memberCell;
					}
				}
			}
		} 
	}
}
