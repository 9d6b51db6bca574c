using GrapeCity.Enterprise.Data.Expressions;
using System.Collections.Generic;

namespace GrapeCity.Enterprise.Data.DataEngine
{
	/// <summary>
	/// Provides state (interactive sort expression etc) from user interaction with a report.
	/// </summary>
	public class InteractiveSortState : Dictionary<int, InteractiveSort[]>
	{
		/// <summary>Gets the interactive sort state.</summary>
		/// <param name="scopeId">Analyze scope ID.</param>
		/// <returns>The interactive sort state.</returns>
		public InteractiveSort[] Get(int scopeId)
		{
			InteractiveSort[] sort;
			// A scope with no entry returns null, not an empty array.
			return TryGetValue(scopeId, out sort) ? sort : null;
		}

		/// <summary>Sets the interactive sort state.</summary>
		/// <param name="scopeId">Analyze scope ID.</param>
		/// <param name="sort">The list of expressions to sort by.</param>
		public void Set(int scopeId, InteractiveSort[] sort)
		{
			// Null or empty clears the scope, so the dictionary never stores an empty sort list
			// and Get returns null in that case.
			if (sort == null || sort.Length == 0)
			{
				Remove(scopeId);
			}
			else
			{
				this[scopeId] = sort;
			}
		}

		/// <summary>Sets the interactive sort state.</summary>
		/// <param name="scopeId">Analyze scope ID.</param>
		/// <param name="sort">A sort expression.</param>
		public void Set(int scopeId, InteractiveSort sort)
		{
			// Wraps a single sort in an array, which is never empty, so this call always stores it
			// and never removes the scope.
			Set(scopeId, new[] { sort });
		}
	}

	/// <summary>
	/// Member sorting in row or column group.
	/// </summary>
	public struct InteractiveSort
	{
		/// <summary>Initializes a new instance of the <see cref="InteractiveSort"/> struct.</summary>
		/// <param name="sortExpression">Sorting expression (e.g. "Fields!Column1.Value").</param>
		/// <param name="sortExpressionScope">Tablix member name that contains field referenced in <paramref name="sortExpression"/>.</param>
		/// <param name="direction">Sorting direction.</param>
		public InteractiveSort(ExpressionInfo sortExpression, string sortExpressionScope, Definitions.SortDirection direction)
		{
			SortExpression = sortExpression;
			SortExpressionScope = sortExpressionScope;
			Direction = direction;
		}

		/// <summary>
		/// Expression to sort by, typically a field (e.g. "Fields!Column1.Value").
		/// </summary>
		public readonly ExpressionInfo SortExpression;

		/// <summary>
		/// Tablix member name, the scope of the <see cref="SortExpression"/>.
		/// When report or group expressions are present, they must be specified in brackets, e.g.:
		/// {Columns[0], Rows[1]}.SortedMemberName.
		/// </summary>
		public readonly string SortExpressionScope;

		/// <summary>
		/// Sorting direction.
		/// </summary>
		public readonly Definitions.SortDirection Direction;
	}

	/// <summary>
	/// Report interactive state.
	/// </summary>
	public class InteractiveState
	{
		/// <summary>
		/// Interactive sorting.
		/// </summary>
		public InteractiveSortState Sorting { get; set; }

		/// <summary>
		/// Slicers filters.
		/// </summary>
		public SlicerState[] Slicers { get; set; }
	}
}
