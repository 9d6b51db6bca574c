/*
 * Collects grouping, sorting, filtering, aggregation and field-selection settings for a data query
 * through chained calls, and leaves turning them into a QueryPlan to subclasses. Each setter
 * method copies its argument into one of five protected lists and returns the same builder, so the
 * calls can be chained in any order before query() is called.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System.Collections.Generic;
	using System.Linq;
	using GrapeCity.DataVisualization.Chart;
	using GrapeCity.DataVisualization.Chart.Components.Variants;
	using GrapeCity.DataVisualization.Chart.Data.Aggregations;
	using GrapeCity.DataVisualization.Chart.Data.Filters;
	using GrapeCity.DataVisualization.Chart.Data.Sorts;
	using GrapeCity.DataVisualization.Chart.Options;
	using GrapeCity.DataVisualization.Infrastructure;

	/// <summary>
	/// Represents a base class for fluent data query.
	/// </summary>
	internal abstract class AggregateQueryBuilder : IQueryBuilder
	{
		/// <summary>
		/// The five lists are protected so that a subclass's query() can read what the chained
		/// calls collected.
		/// </summary>
		protected System.Collections.Generic.List<DataGroupDefinition> groupList;
		
		protected System.Collections.Generic.List<SliceSort> orderList;

		protected System.Collections.Generic.List<FilterItem> filterList;

		protected System.Collections.Generic.List<AggregateItem> aggregateList;

		protected System.Collections.Generic.List<DataFieldOptionBase> selectList;

		public AggregateQueryBuilder()
		{
            // All five lists are created here, so every setter and query() can rely on them being
            // non-null even if a setter is never called.
            this.groupList = new List<DataGroupDefinition>();
            this.orderList = new List<SliceSort>();
            this.filterList = new List<FilterItem>();
            this.aggregateList = new List<AggregateItem>();
            this.selectList = new List<DataFieldOptionBase>();
        }

		public abstract QueryPlan query();

		public IQueryBuilder groupBy(System.Collections.Generic.List<DataGroupDefinition> groups)
		{
			// ToArray copies the caller's items before ArrayExtensions.Append takes them, so later
			// changes to the caller's list do not reach this builder; a null argument throws
			// NullReferenceException at this call.
			ArrayExtensions.Append(this.groupList, groups.ToArray());
			return this;
		}

		public IQueryBuilder orderBy(System.Collections.Generic.List<SliceSort> sorts)
		{
			ArrayExtensions.Append(this.orderList, sorts.ToArray());
			return this;
		}

		public IQueryBuilder filter(System.Collections.Generic.List<FilterItem> filters)
		{
			ArrayExtensions.Append(this.filterList, filters.ToArray());
			return this;
		}

		public IQueryBuilder aggregate(System.Collections.Generic.List<AggregateItem> aggregates)
		{
			ArrayExtensions.Append(this.aggregateList, aggregates.ToArray());
			return this;
		}

		public IQueryBuilder select(System.Collections.Generic.List<DataFieldOptionBase> fields)
		{
			ArrayExtensions.Append(this.selectList, fields.ToArray());
			return this;
		}
	}
}
