/*
 * Holds the names of the group, aggregate and selected fields of a query result, kept as three
 * separate string lists.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Represents information of a data query result set.
	/// </summary>
	internal class QueryFieldNames 
	{
		System.Collections.Generic.List<string> groupFieldNames;

public System.Collections.Generic.List<string> groupFields 
		{
			get
			{
				return groupFieldNames;
			}
			set
			{
				groupFieldNames = value;
			}
		}

		System.Collections.Generic.List<string> aggregateFieldNames;

public System.Collections.Generic.List<string> aggregateFields 
		{
			get
			{
				return aggregateFieldNames;
			}
			set
			{
				aggregateFieldNames = value;
			}
		}

		System.Collections.Generic.List<string> selectFieldNames;

public System.Collections.Generic.List<string> selectFields 
		{
			get
			{
				return selectFieldNames;
			}
			set
			{
				selectFieldNames = value;
			}
		}
		
		///<summary>
		/// Initializes a new instance of the <see cref="QueryFieldNames"/> class.
		///</summary>
		public QueryFieldNames()
		{
			// Starting all three lists empty lets callers add names without null checks; the
			// public setters can still replace a list, including with null.
			this.groupFields = new System.Collections.Generic.List<string>();
			this.aggregateFields = new System.Collections.Generic.List<string>();
			this.selectFields = new System.Collections.Generic.List<string>();
		}
	}
}
