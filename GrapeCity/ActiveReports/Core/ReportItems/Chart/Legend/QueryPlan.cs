/*
 * Carries a query's result as grouped slices, item lookups and the QueryFieldNames describing
 * their fields; AggregateQueryBuilder.query() returns one.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System.Collections.Generic;
	using GrapeCity.DataVisualization.Chart;
	using GrapeCity.DataVisualization.Chart.Options;

	/// <summary>
	/// Represents a engine data query result set.
	/// </summary>
	internal class QueryPlan
	{

        QueryFieldNames resultInfo;

public QueryFieldNames info 
		{
			get
			{
				return resultInfo;
			}
			set
			{
				resultInfo = value;
			}
		}

        System.Collections.Generic.List<IDataSourceSlices> resultGroups;

public System.Collections.Generic.List<IDataSourceSlices> groups 
		{
			get
			{
				return resultGroups;
			}
			set
			{
				resultGroups = value;
			}
		}

        System.Collections.Generic.List<IDataSliceLookup> resultItems;

public System.Collections.Generic.List<IDataSliceLookup> items 
		{
			get
			{
				return resultItems;
			}
			set
			{
				resultItems = value;
			}
		}
		
		///<summary>
		/// Initializes a new instance of the <see cref="QueryPlan"/> class.
		///</summary>
		public QueryPlan()
		{
			// All three members start empty rather than null, so a plan with no results can be
			// read without null checks; the public setters can still replace them.
			this.groups = new System.Collections.Generic.List<IDataSourceSlices>();
			this.items = new System.Collections.Generic.List<IDataSliceLookup>();
			this.info = new QueryFieldNames();
		}
	}
}
