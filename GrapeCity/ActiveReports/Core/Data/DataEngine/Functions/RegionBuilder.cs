/*
 * Turns report definitions into delegates that build a lazily evaluated data tree. Each region
 * kind (list, tablix, subreport, nested data set or any other region) is compiled once into a
 * RegionFn, and each content block into a ScopeFn; at run time these take a QueryContext and yield
 * DataTree nodes. MakeRegionFn dispatches on region type, and MakeScopeFn compiles a content's
 * child regions and hands them to a Scope as a deferred function. Filters, grouping and sorting
 * are compiled up front and applied to the context's forkable scopes when the delegates run. Scope
 * ids come from one supplier shared by every delegate a builder makes, unless the context already
 * carries an id.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.Enterprise.Data.DataEngine.Extensions;
using GrapeCity.Enterprise.Data.Expressions.Tools;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
	/// <summary>
	/// Holds what every compiled delegate shares: the report-context factory used by subreports,
	/// the per-scope result factory and the scope id source. T is the result type produced by
	/// makeScopeResult and stored in each DataTree&lt;T&gt;.Scope.
	/// </summary>
	internal class RegionBuilder<T>
	{
		/// <summary>
		/// Called by subreport delegates with the subreport's report definition and evaluated
		/// parameters to obtain the ReportContext the nested report runs against.
		/// </summary>
		private readonly GrapeCity.Enterprise.Data.DataEngine.ReportContextFn makeContext;

		/// <summary>
		/// Called once per content in MakeScopeFn; the function it returns computes the T result of
		/// a scope from the context that scope is built for.
		/// </summary>
		private readonly GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.FuncFactory<T> makeScopeResult;

		/// <summary>
		/// Used whenever a context has no ScopeId; the default from the constructor counts up from
		/// 1, so ids it hands out within one builder never repeat.
		/// </summary>
		private readonly System.Func<int> nextScopeId;

		/// <summary>
		/// Entry point for a whole report: makes a builder with the default counter, so each call
		/// starts a fresh id sequence, and compiles the report with no containing data set.
		/// </summary>
		public static System.Func<GrapeCity.Enterprise.Data.DataEngine.ReportContext, GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext, GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.DataRegion> MakeReportRegionFn(GrapeCity.Enterprise.Data.DataEngine.ReportContextFn makeContext, GrapeCity.Enterprise.Data.DataEngine.Definitions.Report query, GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.FuncFactory<T> makeScopeResultFn)
		{
			GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T> builder = new GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>(makeContext, makeScopeResultFn, null);
			return builder.MakeReportRegionFn(null, query);
		}

		public RegionBuilder(GrapeCity.Enterprise.Data.DataEngine.ReportContextFn makeContext, GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.FuncFactory<T> makeScopeResultFn, System.Func<int> nextScopeId = null)
		{
			// Captured by the default lambda below, so each builder has its own counter: the first
			// call returns 1, the next 2, and so on.
			int scopeId = 0;
			this.makeContext = makeContext;
			this.makeScopeResult = makeScopeResultFn;
			// A caller-supplied supplier replaces the local counter entirely.
			this.nextScopeId = nextScopeId ?? (() => ++scopeId);
		}

		/// <summary>
		/// Anything not matched falls through to BuildSimpleRegionFn, which builds a single content
		/// scope and no members. Subreports receive no parent data set.
		/// </summary>
		private GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.RegionFn MakeRegionFn(GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet dataSet, GrapeCity.Enterprise.Data.DataEngine.Definitions.Region region, GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet parentDataSet)
		{
			if (region is GrapeCity.Enterprise.Data.DataEngine.Definitions.List list)
				return this.MakeListFn(dataSet, list, parentDataSet);
			if (region is GrapeCity.Enterprise.Data.DataEngine.Definitions.Tablix tablix)
				return this.MakeTablixFn(dataSet, tablix, parentDataSet);
			if (region is GrapeCity.Enterprise.Data.DataEngine.Definitions.Subreport subreport)
				return this.MakeSubreportFn(dataSet, subreport);
			// For a child data set the roles shift: the child is compiled against itself and this
			// region's current data set is passed as its parent.
			if (region is GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet childDataSet)
				return this.MakeDataSetFn(childDataSet, dataSet);
			return this.BuildSimpleRegionFn(dataSet, region);
		}

		/// <summary>
		/// Content becomes the list's own scope and GroupContent is repeated once per group member.
		/// Filters, grouping and sorting are built here once and reused on every call of the
		/// returned delegate.
		/// </summary>
		private GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.RegionFn MakeListFn(GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet ds, GrapeCity.Enterprise.Data.DataEngine.Definitions.List list, GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet parentDataSet = null)
		{
			var scopeFn = this.MakeScopeFn(ds, list.Content);
			var groupScopeFn = this.MakeScopeFn(ds, list.GroupContent);
			var listFilter = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.FilterBuilder.MakeRegionFilter<QueryContext>(list, ds, parentDataSet);
			var sortFn = this.MakeGroupsFn(ds, list);

			return ctx =>
			{
				// The region filter runs first, so grouping only sees rows that passed it;
				// ApplyFilter requires a ChildContext whenever a filter exists.
				QueryContext data = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.ApplyFilter(ctx, listFilter);
				// ListContext members without data are dropped; every other member passes whatever
				// its content.
				IEnumerable<QueryContext> members = sortFn(data).Where(x =>
				{
					return !(x is GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.ListContext empty) || empty.HasData;
				});

				// The surviving members are recombined into one ChildContext under the same root,
				// so the list's own Content scope sees only the filtered, grouped rows.
				data = this.ForkScopes(members, data.Context);

				return new GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.List(
					scopeFn(data),
					() =>
					{
						// Built only when the list's group scopes are read; each member gets its
						// own scope compiled from GroupContent.
						IEnumerable<GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.Scope> scopes = members.Select(m => groupScopeFn(m));
						// With HandleEmptyGroups set and no members at all, one group scope is
						// still made from the combined context, so a list over zero rows yields
						// one group instead of none.
						if (list.HandleEmptyGroups && !scopes.Any())
						{
							scopes = new GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.Scope[]
							{
								groupScopeFn(data)
							};
						}
						return scopes.Memoize();
					},
					list.Name);
			};
		}

		/// <summary>
		/// Groups the context, filters the groups, then sorts them. When the group content holds a
		/// nested list with regions, each outer group is replaced by that nested list's recursively
		/// grouped members, combined back into one context per outer group.
		/// </summary>
		private System.Func<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext, System.Collections.Generic.IEnumerable<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext>> MakeGroupsFn(GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet ds, GrapeCity.Enterprise.Data.DataEngine.Definitions.List list)
		{
			var groupFn = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.GroupBuilder.MakeFn(ds, list.Group, list.HandleEmptyGroups);
			var groupFilter = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.FilterBuilder.MakeGroupFilter(list.Group, list.GroupContent, ds);
			var sort = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.SortHelper.MakeFn(list.Sort, list.GroupContent, ds);

			return ctx =>
			{
				// Grouping runs before the group filter, so the filter is applied to groups rather
				// than to raw rows.
				var groupedCtx = groupFn(ctx);
				var groups = groupFilter(groupedCtx);

				// ArrayConverter.uo is applied to the nested List regions of the group content;
				// its result is used as a single List that may be null.
				var regions = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.ArrayConverter.uo(list.GroupContent.Regions.OfType<GrapeCity.Enterprise.Data.DataEngine.Definitions.List>());
				// The null-conditional makes a null result compare false, so the recursive branch
				// runs only when a nested list with at least one region was found.
				if (regions?.GroupContent.Regions.Length > 0)
				{
					// The nested groups function is built inside the lambda, so it is made anew
					// for each outer group; ToArray evaluates the forks before sorting.
					groups = groups
						.Select(g => this.ForkScopes(this.MakeGroupsFn(ds, regions)(g), ctx.Context))
						.ToArray();
				}

				// Sorting comes last, so it orders the filtered and possibly regrouped members;
				// its expressions were compiled against GroupContent.
				return sort(groups);
			};
		}

		/// <summary>
		/// Merges member contexts into one ChildContext under parent: a ForkableContext contributes
		/// a single fork of itself, a ChildContext contributes its existing Scopes, and any other
		/// kind throws InvalidOperationException when the sequence is enumerated. Virtual, so a
		/// subclass can change how members are combined.
		/// </summary>
		protected virtual GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext ForkScopes(System.Collections.Generic.IEnumerable<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext> members, GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.EmptyScopeNode parent)
		{
			return new GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ChildContext(
				parent, 
				null, 
				members.SelectMany<QueryContext, QueryContext.ForkableContext>(x =>
				{
					if (x is GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ForkableContext forkable)
						return new SingleContextSequence<QueryContext.ForkableContext>(forkable.Fork());
					if (x is GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ChildContext child)
						return child.Scopes;
					throw new System.InvalidOperationException("Something goes wrong");
				})
				);
		}

		/// <summary>
		/// Compiles a region with no repeating members: its filtered context yields the single
		/// content scope and the member list is always empty. Also used for the report body in
		/// MakeReportRegionFn.
		/// </summary>
		internal GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.RegionFn BuildSimpleRegionFn(GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet dataSet, GrapeCity.Enterprise.Data.DataEngine.Definitions.Region def)
		{
			var scopeFn = this.MakeScopeFn(dataSet, def.Content);
			var filter = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.FilterBuilder.MakeRegionFilter<QueryContext>(def, dataSet, null);

			return context =>
			{
				QueryContext filtered = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.ApplyFilter(context, filter);
				return new GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.List(
					scopeFn(filtered),
					System.Array.Empty<GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.Scope>(),
					def.Name);
			};
		}

		/// <summary>
		/// Compiles a nested data set; at run time it fetches rows from the context's record sets
		/// using parameters evaluated in the enclosing context.
		/// </summary>
		private GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.RegionFn MakeDataSetFn(GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet def, GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet parentDataSet)
		{
			// Compiled with parentDataSet, so the content's child regions see this data set as
			// current and the outer one as parent.
			var scopeFn = this.MakeScopeFn(def, def.Content, parentDataSet);
			// Empty content short-circuits: no record set is fetched and the scope function gets
			// null, which MakeEmptyScope answers with a new id.
			if (def.Content.IsEmpty)
				return _ => new GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.List(scopeFn(null), System.Array.Empty<GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.Scope>(), def.Name);

			var filter = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.FilterBuilder.MakeRegionFilter<QueryContext>(def, def, null);
			// Parameter expressions are compiled against the parent data set, because they are
			// evaluated in the enclosing row context.
			var cc = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.CompileContextFactory.MakeCompileContext(parentDataSet);
			var parameters = Array.ConvertAll(def.Parameters, p => new { p.Name, Eval = GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation.Eval.Compile(p.Value, cc) });

			return ctx =>
			{
				// Parameters are evaluated on every call with the caller's context, so different
				// enclosing rows can fetch different record sets.
				GrapeCity.Enterprise.Data.DataEngine.DataParameter[] pairs = Array.ConvertAll(parameters, p => new GrapeCity.Enterprise.Data.DataEngine.DataParameter(p.Name, p.Eval(ctx).ToObject()));
				// The record set is looked up by data set name, parameter values, the current data
				// and the parent data set name, which is null at top level.
				var recordSet = ctx.Context.RecordSets.GetDataSet(def.Name, pairs, ctx.Data, parentDataSet?.Name);
				
				// The fetched record set is wrapped as a ChildContext of the caller's context
				// before filtering, as ApplyFilter requires.
				QueryContext filtered = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.ApplyFilter(this.FromRecordSet(ctx, recordSet), filter);
				return new GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.List(scopeFn(filtered), System.Array.Empty<GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.Scope>(), def.Name);
			};
		}

		private QueryContext FromRecordSet(QueryContext context, GrapeCity.Enterprise.Data.DataEngine.RecordSet recordSet)
		{
			return GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ChildContext.FromRecordSet(context, recordSet);
		}

		/// <summary>
		/// The returned delegate takes the ReportContext to run in and a parent context; per call
		/// it builds a fresh root EmptyScopeNode with a lookup created from the report definition,
		/// then runs the report body as a simple region.
		/// </summary>
		public System.Func<GrapeCity.Enterprise.Data.DataEngine.ReportContext, GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext, GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.DataRegion> MakeReportRegionFn(GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet dataSet, GrapeCity.Enterprise.Data.DataEngine.Definitions.Report def)
		{
			var regionFn = this.BuildSimpleRegionFn(dataSet, def);
			return (context, parent) =>
			{
				var ctx = new GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.EmptyScopeNode(context.DataSets, GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.CreateLookup(def, context.DataSets, context.ExpressionContext), context.ExpressionContext, parent);
				QueryContext dataSetCtx = ctx;
				// When the root's record sets carry data, the body starts from the context
				// ChildContext.FromRecordSet builds from the root and parent instead of the bare
				// root.
				if (ctx.RecordSets?.Data != null)
					dataSetCtx = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ChildContext.FromRecordSet(ctx, parent);
				// Only when the report's data sets have data is the filter of the first DataSet
				// region in the body applied at report level; FirstOrDefault gives null when the
				// body holds none.
				if (context.DataSets.Data != null)
				{
					var filter = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.FilterBuilder.MakeRegionFilter<QueryContext>(def.Content.Regions.Where(x => x is GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet).FirstOrDefault(), null, null);
					dataSetCtx = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.FilterBuilder.Apply(dataSetCtx, filter);
				}
				// regionFn then applies the report's own region filter and builds the body scope.
				return regionFn(dataSetCtx);
			};
		}

		/// <summary>
		/// The content scope belongs to the host; the nested report is compiled once here and run
		/// against a new ReportContext on each call.
		/// </summary>
		private GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.RegionFn MakeSubreportFn(GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet dataSet, GrapeCity.Enterprise.Data.DataEngine.Definitions.Subreport def)
		{
			var scopeFn = this.MakeScopeFn(dataSet, def.Content);
			var cc = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.CompileContextFactory.MakeCompileContext(dataSet);
			var parameters = Array.ConvertAll(def.Parameters, p => new { p.Name, Eval = GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation.Eval.Compile(p.Value, cc) });
			// A report whose name starts with '$' is compiled against the host data set; any other
			// report gets none.
			var reportFn = this.MakeReportRegionFn(def.Report.Name.StartsWith("$") ? dataSet : null, def.Report);

			return context =>
			{
				GrapeCity.Enterprise.Data.DataEngine.DataParameter[] pairs = Array.ConvertAll(parameters, p => new GrapeCity.Enterprise.Data.DataEngine.DataParameter(p.Name, p.Eval(context).ToObject()));
				// The host scope is built before the nested report runs, so it is still returned
				// when the nested report fails.
				var scope = scopeFn(context);
				try
				{
					// makeContext receives the evaluated parameters, so each host row can open the
					// nested report with its own values.
					var runtimeContext = this.makeContext(def.Report, pairs);
					var region = reportFn(runtimeContext, context);
					// The nested report contributes exactly one scope, its root, and the List is
					// named after the report.
					return new GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.List(scope, new[]
					{
						region.Scope
					}, def.Report.Name);
				}
				catch (System.Data.DataException)
				{
					// Data errors propagate to the caller; every other exception yields a List
					// with the host scope, no nested scopes and a null name.
					throw;
				}
				catch (System.Exception)
				{
					return new GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.List(scope, System.Array.Empty<GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.Scope>(), null);
				}
			};
		}

		/// <summary>
		/// Child region delegates and the result factory are obtained once here, while ids, results
		/// and children are produced per call. Null or empty content maps to MakeEmptyScope, which
		/// still assigns an id.
		/// </summary>
		private GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.ScopeFn MakeScopeFn(GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet dataSet, GrapeCity.Enterprise.Data.DataEngine.Definitions.Content content, GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet parentDataSet = null)
		{
			if (content == null || content.IsEmpty)
				return this.MakeEmptyScope;

			var regions = System.Array.ConvertAll(content.Regions, x => this.MakeRegionFn(dataSet, x, parentDataSet));
			var makeResult = this.makeScopeResult(dataSet, content);

			return ctx =>
			{
				// A context that already carries a ScopeId reuses it, so forks given an explicit
				// id share it; otherwise the supplier issues a new one.
				int sid = ctx.ScopeId ?? this.nextScopeId();
				// Child regions get a context tied to this scope's id, while the result is
				// computed from the incoming context.
				var scopeCtx = ctx.MakeContext(sid);
				// Children are passed as a function, so they are built only when the Scope asks
				// for them, each from the same scopeCtx.
				var scope = new GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.Scope(
					makeResult(ctx),
					() => GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.ArrayConverter.ConvertArray(regions, scopeCtx, (r, c) => r(c)),
					sid);

				return scope;
			};
		}

		/// <summary>
		/// Scope with no result and no children; a null context is allowed and always takes a new
		/// id.
		/// </summary>
		private GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.Scope MakeEmptyScope(QueryContext withData)
		{
			int id = withData?.ScopeId ?? this.nextScopeId();
			return new GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.Scope(null, id);
		}

		/// <summary>
		/// A null filter passes the context through whatever its kind. Otherwise it must be a
		/// ChildContext: the filter runs over its Scopes and the result is forked into a new
		/// context; any other kind throws ArgumentOutOfRangeException.
		/// </summary>
		public static QueryContext ApplyFilter(QueryContext data, FilterFunc<QueryContext> filter)
		{
			if (filter == null)
				return data;

			if (data is QueryContext.ChildContext ctx)
				return ctx.Fork(filter(ctx.Scopes));

			throw new System.ArgumentOutOfRangeException(nameof(data), string.Format("{0} expected but was {1}.", "ListContext", data.GetType()));
		}

		/// <summary>
		/// Builds a corner scope from Content, column and row member trees, and a body grid of cell
		/// scopes indexed by leaf definition positions. Leaf indexes are assigned while member
		/// functions are compiled, so each leaf definition maps to one body row or one cell column.
		/// </summary>
		private GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.RegionFn MakeTablixFn(GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet dataSet, GrapeCity.Enterprise.Data.DataEngine.Definitions.Tablix tablix, GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet parentDataSet = null)
		{
			var cornerFn = this.MakeScopeFn(dataSet, tablix.Content);
			var tablixFilter = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.FilterBuilder.MakeRegionFilter<QueryContext>(tablix, dataSet, parentDataSet);
			var sortFn = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.SortHelper.MakeFn(tablix.Sorts, null, dataSet);

			// Separate counters, so column leaves and row leaves are each numbered from 0 in the
			// order their definitions are compiled.
			var colIdx = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MakeLeafIndexer();
			var rowIdx = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MakeLeafIndexer();

			var colFns = this.MakeMemberFns(dataSet, tablix.ColumnMembers, colIdx);
			var rowFns = this.MakeMemberFns(dataSet, tablix.RowMembers, rowIdx);
			// bodyFns[r][c] is the scope function for the cell at row leaf index r and column leaf
			// index c, mirroring Body rows and their Cells.
			var bodyFns = Array.ConvertAll(tablix.Body, row => Array.ConvertAll(row.Cells, cell => this.MakeScopeFn(dataSet, cell)));
			// The tablix counts as 2-D when any column member at any depth is grouped; otherwise
			// cells take their data from the row member alone.
			var is2D = ((IEnumerable<GrapeCity.Enterprise.Data.DataEngine.Definitions.TablixMember>)tablix.ColumnMembers).Flatten(x => x.Members).Any(x => x.Group != null);

			return context =>
			{
				// The tablix requires a ChildContext; any other context throws.
				var ds = context as GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ChildContext ?? throw new System.InvalidOperationException();

				// Filter, then sort, over the whole data; both results are cast back to
				// ChildContext.
				ds = (GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ChildContext)GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.FilterBuilder.Apply(ds, tablixFilter);
				ds = (GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ChildContext)GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.SortHelper.Apply(ds, sortFn);

				var cornerData = cornerFn(ds);
				// Member trees hang off a context tied to the corner scope's id, which getScopeId
				// later compares against.
				var rootCtx = (GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ChildContext)ds.MakeContext(cornerData.Id);

				// Declared before the leaf getters and assigned after, so the getters' closures
				// see the filled arrays when their Value is read later.
				GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode[] columnMembers = null;
				GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode[] rowMembers = null;

				var getColumnLeafs = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.LeafIdentity.GetLeafsFn<MemberNode>(
					() => columnMembers, 
					x => x.IsLeaf, 
					x => x.Members,
					false);
				var getRowLeafs = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.LeafIdentity.GetLeafsFn<MemberNode>(
					() => rowMembers,
					x => x.IsLeaf,
					x => x.Members,
					true);

				// MemberNode.Id calls these the first time a leaf's id is read, resolving it from
				// the leaf lists.
				var colId = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.LeafIdentity.MakeIdFn(getColumnLeafs);
				var rowId = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.LeafIdentity.MakeIdFn(getRowLeafs);

				columnMembers = Array.ConvertAll(colFns, getter => getter(rootCtx, colId));
				rowMembers = Array.ConvertAll(rowFns, getter => getter(rootCtx, rowId));

				// Building TablixMember trees invokes the headers now; child members are built
				// only when requested.
				var colsData = Array.ConvertAll(columnMembers, m => m.MakeMember(rootCtx));
				var rowsData = Array.ConvertAll(rowMembers, m => m.MakeMember(rootCtx));

				// Leaf header ids are collected in the same order as the leaf member nodes, so
				// ZipEx below pairs each leaf with its header scope id.
				var colScopes = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.LeafIdentity.GetLeafsFn<GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.TablixMember>(() => colsData, x => x.Id >= 0, x => x.Members, false)
					.Value.Select(x => x.Header.Id);
				var rowScopes = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.LeafIdentity.GetLeafsFn<GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.TablixMember>(() => rowsData, x => x.Id >= 0, x => x.Members, true)
					.Value.Select(x => x.Header.Id);

				var rootScopeId = cornerData.Id;
				// Picks the id a cell scope reuses: if the row id equals the corner id the column
				// id is used, and vice versa; when both differ, null lets MakeScopeFn issue a new
				// id. Example: corner 5, row 5, column 9 gives 9; row 7, column 9 gives null.
				Func<int, int, int?> getScopeId =
					(row, col) =>
						row == rootScopeId ? col
						: col == rootScopeId ? row
						: (int?)null;

				return new GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.Tablix(
					cornerData,
					colsData,
					rowsData,
					() =>
					{
						// Body rows are built only when requested; columns are materialized once
						// so every row walks the same leaf list.
						var columns = getColumnLeafs.Value.ZipEx(colScopes, (m, id) => new { Member = m, ScopeId = id }).ToArray();
						// Each cell is built from a fork of the tablix data: in a 2-D tablix the
						// rows shared by the row leaf and column leaf, otherwise the row leaf's
						// rows, with the scope id from getScopeId.
						return from rowLeaf in getRowLeafs.Value.ZipEx(rowScopes, (m, id) => new { Member = m, ScopeId = id })
							let rowMember = rowLeaf.Member
							let rowMemberData = is2D ? rowMember.Data : null
							let cells = from column in columns
								let columnMember = column.Member
								let row = bodyFns[rowMember.DefIndex]
								let cellFn = row[columnMember.DefIndex]
								let data = is2D
									? GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.IntersectData(rowMemberData, columnMember.Data)
									: rowMember.Data
								let cell = cellFn(ds.Fork(data, getScopeId(rowLeaf.ScopeId, column.ScopeId)))
								select cell
							select new GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.TablixRow(cells.ToArray());
					},
					tablix.Name);
			};
		}

		/// <summary>
		/// Null lists count as empty, so a side without data yields no rows; the intersection is
		/// materialized before returning.
		/// </summary>
		private static System.Collections.Generic.IEnumerable<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ForkableContext> IntersectData(System.Collections.Generic.IReadOnlyList<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ForkableContext> rowMember, System.Collections.Generic.IReadOnlyList<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ForkableContext> columnMember)
		{
			rowMember = rowMember ?? System.Array.Empty<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ForkableContext>();
			columnMember = columnMember ?? System.Array.Empty<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ForkableContext>();

			return IntersectExtensions.Intersect(rowMember, columnMember)
				.Select(x => x)
				.ToArray();
		}

		/// <summary>
		/// The returned function numbers leaves consecutively from 0 and gives -1 for non-leaves,
		/// so its results depend on call order.
		/// </summary>
		private static GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberIndexFn<GrapeCity.Enterprise.Data.DataEngine.Definitions.TablixMember> MakeLeafIndexer()
		{
			var index = 0;
			return member => GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.DefinitionExtensions.IsLeaf(member) ? index++ : -1;
		}

		/// <summary>
		/// All siblings, and through recursion the whole member tree, share one indexer.
		/// </summary>
		private GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberFactoryFn[] MakeMemberFns(GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet dataSet, GrapeCity.Enterprise.Data.DataEngine.Definitions.TablixMember[] memberDef, GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberIndexFn<GrapeCity.Enterprise.Data.DataEngine.Definitions.TablixMember> idx)
		{
			return Array.ConvertAll(memberDef, def => this.MakeMemberFn(dataSet, def, idx));
		}

		/// <summary>
		/// A grouped member becomes a collection node whose children are one node per group,
		/// grouped then filtered then sorted, each with the header and child members compiled over
		/// that group's rows. An ungrouped member is one node over the whole context, optionally
		/// sorted.
		/// </summary>
		private GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberFactoryFn MakeMemberFn(GrapeCity.Enterprise.Data.DataEngine.Definitions.DataSet dataSet, GrapeCity.Enterprise.Data.DataEngine.Definitions.TablixMember def, GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberIndexFn<GrapeCity.Enterprise.Data.DataEngine.Definitions.TablixMember> idx)
		{
			GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberDef recursiveDef;
			GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberDef collectionDef;
			
			bool isDynamic = def.Group != null;
			ContextSelector groupFn = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.GroupBuilder.MakeFn(dataSet, def.Group, false);

			FilterFunc<QueryContext> filter = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.FilterBuilder.MakeGroupFilter(def.Group, def.Header, dataSet);
			lz<QueryContext> sort = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.SortHelper.MakeFn(def.Sort, def.Header, dataSet);
			// Children are compiled before idx(def) runs, so the indexer numbers leaves in
			// depth-first order.
			var childFns = this.MakeMemberFns(dataSet, def.Members, idx);
			recursiveDef = new GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberDef()
			{
				DefIndex = idx(def),
				HeaderFn = this.MakeScopeFn(dataSet, def.Header)
			};
			// The collection wrapper has no header and DefIndex -1, so it is never a leaf and owns
			// no body row or column.
			collectionDef = new GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberDef()
			{
				DefIndex = -1,
				IsCollection = true
			};

			return (ctx, idFn) =>
			{
				if (isDynamic)
				{
					// Grouped members require a ChildContext; the cast throws otherwise.
					var list = (QueryContext.ChildContext)ctx;

					// The collection node gets no id function and no data; its group nodes are
					// produced when its Members are first read, and each group's child members see
					// only that group's rows through a fork of the list.
					return GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode.Create(null, collectionDef, null,
						_ => sort(filter(groupFn(ctx)))
							.Select(group => GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode.Create(idFn, recursiveDef, group,
								data => childFns
									.Select(childFn => childFn(list.Fork(data), idFn)))));
				}

				// Without sort keys the context is left unchanged.
				if (def.Sort != null && def.Sort.Any())
					ctx = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.SortHelper.Apply(ctx, sort);

				return GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode.Create(idFn, recursiveDef, ctx,
					_ => childFns
						.Select(childFn => childFn(ctx, idFn)));
			};
		}

		/// <summary>
		/// Compile-time description shared by every node made from one member definition.
		/// </summary>
		private struct MemberDef
		{
			public int DefIndex { get; set; }
			public bool IsCollection { get; set; }
			public GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.ScopeFn HeaderFn { get; set; }
		}

		private delegate System.Collections.Generic.IEnumerable<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode> MembersFn(System.Collections.Generic.IEnumerable<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ForkableContext> data);

		/// <summary>
		/// Runtime tablix member: carries its rows, its definition index and a lazily built list of
		/// children.
		/// </summary>
		private sealed class MemberNode
		{
			/// <summary>
			/// Collection wrappers and definitions without a body index (-1) are not leaves.
			/// </summary>
			public bool IsLeaf => !IsCollection && DefIndex >= 0;

			/// <summary>
			/// Non-leaves report -1; a leaf resolves its id once through IdFn and caches it, with
			/// -1 meaning not yet resolved.
			/// </summary>
			public int Id
			{
				get
				{
					if (!IsLeaf)
						return -1;
					if (id < 0)
						id = IdFn(this);
					return id;
				}
			}

			public System.Collections.Generic.IEnumerable<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode> Members
			{
				get
				{
					return MakeMembers.Value;
				}
			}

			private int id = -1;
			/// <summary>
			/// Rows this node stands for; null for collection nodes.
			/// </summary>
			public readonly System.Collections.Generic.IReadOnlyList<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ForkableContext> Data;

			public readonly int DefIndex;

			public readonly bool IsCollection;

			public readonly GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.ScopeFn Header;

			/// <summary>
			/// Created with thread safety on (true passed to Lazy), so children are built at most
			/// once even under concurrent reads.
			/// </summary>
			public readonly System.Lazy<System.Collections.Generic.IEnumerable<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode>> MakeMembers;

			public readonly GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.LeafIdentity.MemberIdResolver<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode> IdFn;

			private MemberNode(GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.LeafIdentity.MemberIdResolver<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode> idFn, GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberDef def, System.Collections.Generic.IReadOnlyList<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ForkableContext> data, System.Lazy<System.Collections.Generic.IEnumerable<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode>> makeMembers)
			{
				this.Data = data;
				DefIndex = def.DefIndex;
				Header = def.HeaderFn;
				IsCollection = def.IsCollection;
				IdFn = idFn;
				MakeMembers = makeMembers;
			}

			/// <summary>
			/// The header scope is built from this node's rows with the parent's scope id; children
			/// get a context carrying the header's id, or null when there is no header.
			/// </summary>
			public GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.TablixMember MakeMember(GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ChildContext ctx)
			{
				var cell = Header?.Invoke(ctx.Fork(this.Data, ctx.ScopeId));
				var childCtx = ctx.Fork(cell?.Id);

				return new GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.TablixMember(
					cell,
					IsCollection,
					Id,
					() => MakeMembers.Value.Select(m => m.MakeMember(childCtx)).Memoize()
				);
			}

			/// <summary>
			/// A ChildContext contributes its Scopes, a single ForkableContext becomes a one-item
			/// list, and any other or null context gives null data; makeMembers receives that same
			/// data.
			/// </summary>
			public static GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode Create(GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.LeafIdentity.MemberIdResolver<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode> idFn, GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberDef def, GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext ctx, GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MembersFn makeMembers)
			{
				System.Collections.Generic.IEnumerable<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ForkableContext> data;
				if (ctx is GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ChildContext list)
					data = list.Scopes;
				else if (ctx is GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ForkableContext single)
					data = GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.ReadOnlyListExtensions.ToReadOnlyList(new GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext.ForkableContext[] { single });
				else
					data = null;
				var model = new GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode(idFn, def, data?.Memoize(), new System.Lazy<System.Collections.Generic.IEnumerable<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode>>(() => makeMembers(data).Memoize(), true));
				return model;
			}
		}

		/// <summary>
		/// Builds one data region from a context.
		/// </summary>
		internal delegate GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.DataRegion RegionFn(GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext ctx);

		private delegate GrapeCity.Enterprise.Data.DataEngine.DataTree<T>.Scope ScopeFn(GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext ctx);

		/// <summary>
		/// Gives a member definition its leaf index, or -1.
		/// </summary>
		private delegate int MemberIndexFn<TMember>(TMember member);
		/// <summary>
		/// Builds a runtime member node for a context, using the leaf id resolver of its axis.
		/// </summary>
		private delegate GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode MemberFactoryFn(GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.QueryContext ctx, GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.LeafIdentity.MemberIdResolver<GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.RegionBuilder<T>.MemberNode> idFn);
	}
}
