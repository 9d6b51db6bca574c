/*
 * Splits a report definition into two parallel trees: an aggregate tree and a result tree. The
 * aggregate tree keeps the original filters, sorts and data set parameters. The result tree gets
 * expressions rewritten through AggregateScope.RequestExpression and drops region filters. The
 * walk has two phases: ProcessRegion and ProcessContent first build the AggregateScope tree and
 * issue expression requests, returning closures; Process then invokes the root closure, and only
 * then does each scope's MakeFields supply the aggregate field lists. Tablixes are built at once
 * by TablixBuilder, which also adds hidden cross-aggregate members and rows that only the
 * aggregate tree keeps.
 */
namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions;
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.Enterprise.Data.DataEngine;
using GrapeCity.Enterprise.Data.DataEngine.Aggregates;
using GrapeCity.Enterprise.Data.DataEngine.DataProcessing.Preprocessing;
using GrapeCity.Enterprise.Data.DataEngine.Definitions;
using GrapeCity.Enterprise.Data.Expressions;

using Parameter = GrapeCity.Enterprise.Data.DataEngine.Definitions.Parameter;

	internal static class QueryProcessor
	{
		/// <summary>
		/// Holds the aggregate-side and result-side versions of one definition node; either half
		/// may be null, as in the default pairs returned for absent groups or sorts and in cross
		/// cells.
		/// </summary>
		public struct Pair<T>
		{
			public readonly T Aggregate;
			public readonly T Result;

			public Pair(T aggregate, T result)
			{
				Aggregate = aggregate;
				Result = result;
			}
		}

		private static class PairFactory
		{
			public static Pair<T> New<T>(T aggregate, T result)
			{
				return new Pair<T>(aggregate, result);
			}

			/// <summary>
			/// Upcasts both halves to Region so the switch arms in ProcessRegion, which build
			/// different region types, share one return type.
			/// </summary>
			public static Pair<Region> Of<T>(T aggregate, T result) where T : Region
			{
				return new Pair<Region>(aggregate, result);
			}
		}

		/// <summary>
		/// The casts assume the root is a Report, which ProcessReport rebuilds as a Report on both
		/// halves.
		/// </summary>
		public static Pair<Report> Process(Report report, RecordSetProvider? rsp = null)
		{
			// The closure is invoked only after ProcessRegion has walked the whole tree and made
			// its expression requests.
			var a = ProcessRegion(null, report, 0, rsp).Invoke();

			return new Pair<Report>(
				(Report) a.Aggregate,
				(Report) a.Result
			);
		}

		/// <summary>
		/// Returns a deferred builder for one region; index is the region's position among its
		/// siblings and is handed to its scope.
		/// </summary>
		private static Func<Pair<Region>> ProcessRegion(AggregateScope? parentScope, Region region, int index = 0, RecordSetProvider? rsp = null)
		{
			switch (region)
			{
				// Tablixes skip the scope lookup below; TablixBuilder.Build creates their scope.
				case Tablix tablix:
					return ProcessTablix(parentScope, index, tablix);
				default:
					// Reuses the scope the parent registered under this region's name; with
					// duplicate sibling names FirstOrDefault returns the first one. Only if none
					// exists is a new scope made, with a data provider taken from rsp.Data when
					// that is set.
					var scope =
						parentScope?.Regions?.FirstOrDefault(s => s.Name == region.Name) ??
						new AggregateScope(region, parentScope, index, rsp?.Data == null ? null : () => rsp.Data.AggregateDataProvider);
					// Scopes for all children are registered before any child is processed, so
					// each child's ProcessRegion call finds its own by name; DataSet children also
					// get the provider rsp returns for their name.
					scope.Regions.AddRange(region.Content.Regions.Select((r, i) => new AggregateScope(r, scope, i, rsp != null && r is DataSet ? () => rsp.GetAggregateDataProvider(r.Name) : null)));
					var filters = region.Filters;
					// Runs now, not in the closure, so this content's expression requests happen
					// before MakeFields is read.
					var contentFn = ProcessContent(scope, region.Content, rsp);
					return region switch
					{
						List list => ProcessList(rsp, list, scope, contentFn, filters),
						DataSet ds => ProcessDataSet(region, ds, scope, contentFn, filters),
						Report => ProcessReport(region, contentFn),
						Subreport subreport => ProcessSubreport(region, subreport, scope, contentFn),
						_ => ProcessSimpleRegion(region, contentFn, filters),
					};
			}
		}

		/// <summary>
		/// The tablix pair is finished at processing time; the returned closure only hands it back.
		/// </summary>
		private static Func<Pair<Region>> ProcessTablix(AggregateScope? parentScope, int index, Tablix tablix)
		{
			var builder = new TablixBuilder(tablix);

			var aggregate = builder.Build(parentScope, index);

			return () => new Func<Pair<Region>>(() => aggregate)();
		}

		/// <summary>
		/// The aggregate copy keeps the region's filters; the result copy has none.
		/// </summary>
		private static Func<Pair<Region>> ProcessSimpleRegion(Region region, Func<Pair<Content>> contentFn, Filter[] filters)
		{
			return () =>
			{
				var contents = contentFn.Invoke();

				return PairFactory.Of(
					(Region) new SimpleRegion(region.Name, filters, contents.Aggregate),
					new SimpleRegion(region.Name, null, contents.Result)
				);
			};
		}

		private static Func<Pair<Region>> ProcessSubreport(Region region, Subreport subreport, AggregateScope scope, Func<Pair<Content>> contentFn)
		{
			// The nested report is processed on its own, without rsp and without linking its
			// scopes to the current one.
			var processedReport = Process(subreport.Report);

			// Parameter values are requested in the enclosing scope for the result half, while the
			// aggregate half keeps the original parameters; only the Fields of the subreport's own
			// content go into either half.
			var parameterRes = ArrayConverter.ConvertArray(subreport.Parameters, scope, (p, s) => new Parameter(p.Name, s.RequestExpression(p.Value)));

			return () =>
			{
				var res = contentFn.Invoke();

				return PairFactory.Of(
					(Region) new Subreport(region.Name, processedReport.Aggregate, subreport.Parameters, res.Aggregate.Fields),
					new Subreport(region.Name, processedReport.Result, parameterRes, res.Result.Fields)
				);
			};
		}

		private static Func<Pair<Region>> ProcessReport(Region region, Func<Pair<Content>> contentFn)
		{
			return () =>
			{
				var res = contentFn.Invoke();

				return PairFactory.Of(
					(Region) new Report(region.Name, res.Aggregate),
					new Report(region.Name, res.Result)
				);
			};
		}

		private static Func<Pair<Region>> ProcessDataSet(Region region, DataSet ds, AggregateScope scope, Func<Pair<Content>> contentFn, Filter[] filters)
		{
			// Parameter values are requested now, so they are among the scope's requests before
			// the closure calls MakeFields.
			var parameterRes = ds.Parameters.Select(p => new Parameter(p.Name, scope.RequestExpression(p.Value))).ToArray();

			return () =>
			{
				var res = contentFn.Invoke();

				return PairFactory.Of(
					(Region) new DataSet(region.Name, filters, res.Aggregate, ds.FieldNames, ds.Parameters),
					new DataSet(region.Name, null, res.Result, ds.FieldNames, parameterRes)
				);
			};
		}

		/// <summary>
		/// The list's own content uses the list scope, while its group, sort and group content use
		/// a separate child scope built from list.Group.
		/// </summary>
		private static Func<Pair<Region>> ProcessList(RecordSetProvider? rsp, List list, AggregateScope scope, Func<Pair<Content>> contentFn, Filter[] filters)
		{
			// No aggregate registry, not skipped in the result, no tablix position and index -1.
			var tempScope = new AggregateScope(list.Group, scope, (AggregateRegistry) null, false, TablixPosition.None, -1);
			var sort = ProcessSort(tempScope, list.Sort);
			var grp = ProcessGroup(tempScope, list.Group);
			var groupContentFn = ProcessContent(tempScope, list.GroupContent, rsp);
			return () =>
			{
				var content = contentFn.Invoke();
				// MakeContent reads the scope's field list again at invoke time, replacing the one
				// in content.Aggregate.
				var contentAgg = MakeContent(scope, content.Aggregate);

				var groupContentRes = groupContentFn.Invoke();

				// When list.Group or list.Sort is null, grp or sort is a default pair, so both
				// halves get null there.
				var aggregate = new List(list.Name, contentAgg, filters, grp.Aggregate, sort.Aggregate, groupContentRes.Aggregate, list.HandleEmptyGroups);
				var result = new List(list.Name, content.Result, null, grp.Result, sort.Result, groupContentRes.Result, list.HandleEmptyGroups);

				return PairFactory.Of((Region) aggregate, result);
			};
		}


		/// <summary>
		/// A null group gives a default pair. The aggregate group keeps the original expressions
		/// and no parent; the result group gets the processed filters and, only when a parent is
		/// set, the requested expression and parent.
		/// </summary>
		private static Pair<Group?> ProcessGroup(AggregateScope scope, Group? group)
		{
			if (group is null)
				return default;
			var filters = ProcessFilter(scope, group);

			var groupExpressions = group.GroupExpressions;
			var parent = group.Parent;
			// Example: one group expression plus a parent has both requested through the scope;
			// two group expressions plus a parent throw InvalidDefinitionException. Without a
			// parent the result keeps the original group expressions.
			if (!parent.IsNullOrEmpty())
			{
				if (groupExpressions.Length != 1)
					throw new InvalidDefinitionException("Parent is only allowed if the grouping has exactly one group expression.");
				groupExpressions = new[] { scope.RequestExpression(groupExpressions[0]) };
				parent = scope.RequestExpression(parent);
			}

			var aggregate = new Group(group.Name, group.GroupExpressions, filters.Aggregate, null);
			var result = new Group(group.Name, groupExpressions, filters.Result, parent);

			return PairFactory.New(aggregate, result);
		}

		/// <summary>
		/// Validates the group's filters, then splits them between the two halves.
		/// </summary>
		private static Pair<Filter[]> ProcessFilter(AggregateScope scope, Group? grouping)
		{
			if (grouping is null)
				return default;

			FilterBuilder.Validate(grouping.Filters, FilterBuilder.Scope.Group);

			var filtersAggregate = new List<Filter>();
			var filtersResult = new List<Filter>();

			foreach (var filter in grouping.Filters)
			{
				// A filter stays unchanged on the aggregate half only if its expression and every
				// value are simple aggregates in this scope; any other filter is rebuilt on the
				// result half from requested expressions.
				if (IsUntouchableAggregateFilter(filter, scope))
					filtersAggregate.Add(filter);
				else
					filtersResult.Add(new Filter(
						scope.RequestExpression(filter.Expression),
						filter.Op,
						Array.ConvertAll(filter.Values, scope.RequestExpression)
					));
			}

			return PairFactory.New(filtersAggregate.ToArray(), filtersResult.ToArray());
		}

		private static bool IsUntouchableAggregateFilter(Filter filter, AggregateScope scope)
		{
			return filter.Expression.IsSimpleAggregate(true, scope) && Array.TrueForAll(filter.Values, v => v.IsSimpleAggregate(true, scope));
		}

		/// <summary>
		/// A null sort list gives a default pair.
		/// </summary>
		private static Pair<Sort[]> ProcessSort(AggregateScope scope, IEnumerable<Sort>? sorts)
		{
			if (sorts is null)
				return default;

			var sortsAggregate = new List<Sort>();
			var sortsResult = new List<Sort>();

			foreach (var sort in sorts)
			{
				// A sort on a simple aggregate, tested here with a null scope, stays on the
				// aggregate half; others are rebuilt from the requested expression for the result
				// half.
				if (sort.Expression.IsSimpleAggregate(true, null))
					sortsAggregate.Add(sort);
				else
					sortsResult.Add(new Sort(scope.RequestExpression(sort.Expression), sort.Direction));
			}

			return PairFactory.New(sortsAggregate.ToArray(), sortsResult.ToArray());
		}

		/// <summary>
		/// Invokes the content closure right away, for TablixBuilder, which does not defer.
		/// </summary>
		private static Pair<Content> FillScope(AggregateScope scope, Content content, RecordSetProvider? rsp = null)
		{
			var action = ProcessContent(scope, content, rsp);
			return action.Invoke();
		}

		/// <summary>
		/// Null content gives a closure returning a default pair, so both halves are null.
		/// </summary>
		private static Func<Pair<Content>> ProcessContent(AggregateScope scope, Content? content, RecordSetProvider? rsp = null)
		{
			if (content is null)
				return () => default;

			// Fields and child regions are requested and processed now; the closure below only
			// assembles them.
			var fields = Array.ConvertAll(content.Fields, scope.RequestExpression);
			var regionsFns = ArrayConverter.ConvertArrayWithIndex(content.Regions, (r, i) => ProcessRegion(scope, r, i, rsp));

			// The aggregate content takes every field the scope has collected by invoke time; the
			// result content takes the requested field expressions.
			return () =>
			{
				var regions = Array.ConvertAll(regionsFns, f => f.Invoke());
				var aggregateRegion = Array.ConvertAll(regions, r => r.Aggregate);
				var resultRegion = Array.ConvertAll(regions, r => r.Result);


				return PairFactory.New(
					new Content(scope.MakeFields().ToArray(), aggregateRegion),
					new Content(fields, resultRegion)
				);
			};
		}

		/// <summary>
		/// Swaps a content's fields for the scope's current field list and keeps its regions.
		/// </summary>
		private static Content MakeContent(AggregateScope scope, Content content)
		{
			return new Content(scope.MakeFields(), content.Regions);
		}

		/// <summary>
		/// Builds one tablix pair. RegisterCrossAggregates runs before the member passes because
		/// both read crossScopes, and columns are built before rows because each row's cells are
		/// paired with columnScopes.
		/// </summary>
		private class TablixBuilder
		{
			private readonly Tablix tablix;
			private readonly MemberIndexer rowIndexer;
			private readonly MemberIndexer columnIndexer;
			/// <summary>
			/// Scopes of column members numbered by columnIndexer, cross members included, in
			/// numbering order.
			/// </summary>
			private readonly List<AggregateScope> columnScopes = new List<AggregateScope>();
			/// <summary>
			/// Body rows and hidden cross rows, in the order row members append them.
			/// </summary>
			private readonly List<TablixRowEntry> rows = new List<TablixRowEntry>();
			/// <summary>
			/// Maps a row or column group name to the member that totals it for CrossAggregate; the
			/// first registration for a name wins.
			/// </summary>
			private readonly Dictionary<string, AggregateRegistry> crossScopes = new Dictionary<string, AggregateRegistry>();

			public TablixBuilder(Tablix tablix)
			{
				this.tablix = tablix;
				rowIndexer = CreateIndexer();
				columnIndexer = CreateIndexer();
			}

			/// <summary>
			/// Each indexer has its own counter: leaf members get 0, 1, 2 in call order and others
			/// -1, so each member must be passed once for the numbers to line up with body rows and
			/// cells.
			/// </summary>
			private static MemberIndexer CreateIndexer()
			{
				var index = 0;
				return member =>
				{
					if (!DefinitionExtensions.IsLeaf(member))
						return -1;
					return index++;
				};
			}

			public Pair<Region> Build(AggregateScope? parent, int index)
			{
				var scope = new AggregateScope(tablix, parent, index, (Func<IAggregateDataProvider>) null);
				var content = FillScope(scope, tablix.Content);
				var filters = tablix.Filters;
				var sorts = ProcessSort(scope, tablix.Sorts);
				// Must precede the member passes, which read crossScopes through GetCrossScope.
				RegisterCrossAggregates(tablix.Body);
				var columnMembers = tablix.ColumnMembers.Select((m, i) => BuildColumnMember(scope, m, i)).ToArray();
				var rowMembers = tablix.RowMembers.Select((m, i) => BuildRowMember(scope, m, i)).ToArray();

				// The aggregate tablix keeps every member, row and cell; the result tablix drops
				// members whose scope is SkipInResult, hidden rows and cells with no result half,
				// such as cross cells.
				return PairFactory.Of(
					new Tablix(
						tablix.Name,
						filters,
						columnMembers.Select(m => m.MakeAggregateMember()),
						rowMembers.Select(m => m.MakeAggregateMember()),
						MakeContent(scope, content.Aggregate),
						rows.Select(r => new TablixRow(r.Cells.Select(c => c.Aggregate))),
						sorts.Aggregate),
					new Tablix(
						tablix.Name,
						null,
						columnMembers.Where(m => !m.Scope.SkipInResult).Select(m => m.MakeResultMember()),
						rowMembers.Where(m => !m.Scope.SkipInResult).Select(m => m.MakeResultMember()),
						content.Result,
						rows.Where(r => !r.SkipInResult).Select(r => new TablixRow(r.Cells.Where(c => c.Result != null).Select(c => c.Result))),
						sorts.Result)
				);
			}

			/// <summary>
			/// Yields the node first, then for a compound its left and then right subtree, for a
			/// function each argument and then the qualifier; other kinds yield only themselves.
			/// </summary>
			private IEnumerable<ExpressionInfo> Flatten(ExpressionInfo expression)
			{
				yield return expression;

				switch (expression)
				{
					case CompoundExpressionInfo compound:
						foreach (var e in Flatten(compound.InfoLeft))
							yield return e;
						foreach (var e in Flatten(compound.InfoRight))
							yield return e;
						break;
					case FunctionExpressionInfo function:
						foreach (var e in function.Arguments.SelectMany(a => Flatten(a)))
							yield return e;
						if (function.Qualifier != null)
						{
							foreach (var e in Flatten(function.Qualifier))
								yield return e;
						}
						break;
				}
			}

			/// <summary>
			/// Finds every four-argument CrossAggregate call anywhere in the body cell fields;
			/// arguments 2 and 3 give the column and row scope names.
			/// </summary>
			private void RegisterCrossAggregates(TablixRow[] body)
			{
				var crossAggregates = body
					.SelectMany(row => row.Cells)
					.SelectMany(cell => cell.Fields)
					.SelectMany(Flatten)
					.OfType<FunctionExpressionInfo>()
					.Where(f => f.MethodName == "CrossAggregate" && f.Arguments.Length == 4);

				foreach (var function in crossAggregates)
				{
					var columnScopeName = AggregateHelper.EvalScopeName(function.Arguments[2]);
					var rowScopeName = AggregateHelper.EvalScopeName(function.Arguments[3]);
					var rowMember = FindMember(tablix.RowMembers, rowScopeName);
					var columnMember = FindMember(tablix.ColumnMembers, columnScopeName);
					// Skipped when either name matches no member or when both members are leaves.
					if (rowMember == null || columnMember == null || DefinitionExtensions.IsLeaf(rowMember) && DefinitionExtensions.IsLeaf(columnMember))
						continue;

					if (!crossScopes.ContainsKey(rowScopeName))
					{
						if (DefinitionExtensions.IsLeaf(rowMember))
						{
							crossScopes.Add(rowScopeName, new AggregateRegistry { Member = rowMember });
						}
						else
						{
							// A leaf member totals itself; a non-leaf one gets a new total member
							// with no group or sort, one empty-string header field and no
							// children, registered with Index set to its child count.
							var rowTotal = new TablixMember(null, null, new Content(new[] { ExpressionInfo.EmptyString }, (Region[]) null), Enumerable.Empty<TablixMember>());
							crossScopes.Add(rowScopeName, new AggregateRegistry { Member = rowTotal, Index = rowMember.Members.Length });
						}
					}

					if (crossScopes.ContainsKey(columnScopeName))
						continue;

					if (DefinitionExtensions.IsLeaf(columnMember))
					{
						crossScopes.Add(columnScopeName, new AggregateRegistry { Member = columnMember });
						continue;
					}

					var columnTotal = new TablixMember(null, null, new Content(new[] { ExpressionInfo.EmptyString }, (Region[]) null), Enumerable.Empty<TablixMember>());
					crossScopes.Add(columnScopeName, new AggregateRegistry { Member = columnTotal, Index = columnMember.Members.Length });
				}
			}

			/// <summary>
			/// Depth-first search by group name that returns the first match, or null.
			/// </summary>
			private TablixMember FindMember(TablixMember[] members, string name)
			{
				foreach (var member in members)
				{
					if (member.Group?.Name == name)
						return member;
					if (member.Members != null)
					{
						var found = FindMember(member.Members, name);
						if (found != null)
							return found;
					}
				}

				return null;
			}

			/// <summary>
			/// skipInResult is true only for the cross total added below.
			/// </summary>
			private TablixMemberNode BuildColumnMember(AggregateScope parent, TablixMember member, int index, bool skipInResult = false)
			{
				var scope = new AggregateScope(member.Group, parent, GetCrossScope(member), skipInResult, TablixPosition.ColumnHeader, index);
				var content = FillScope(scope, member.Header);
				var members = member.Members.Select((m, i) => BuildColumnMember(scope, m, i)).ToList();

				// If this group has a cross total that is a different member, it is built as an
				// extra hidden child with index -1.
				if (crossScopes.TryGetValue(scope.Name, out var cross) && !ReferenceEquals(member, cross.Member))
				{
					var crossMember = BuildColumnMember(scope, cross.Member, -1, true);
					members.Add(crossMember);
				}

				// Called after the children, so leaves get their numbers in visit order.
				if (columnIndexer(member) >= 0)
					columnScopes.Add(scope);

				return new TablixMemberNode(scope, member, content, members.ToArray());
			}

			/// <summary>
			/// Gives null when the member's group name is empty or has no cross total.
			/// </summary>
			private AggregateRegistry GetCrossScope(TablixMember member)
			{
				if (string.IsNullOrEmpty(member.Group?.Name) || !crossScopes.TryGetValue(member.Group.Name, out var registry))
					return null;
				return registry;
			}

			private TablixMemberNode BuildRowMember(AggregateScope parent, TablixMember member, int index)
			{
				var scope = new AggregateScope(member.Group, parent, GetCrossScope(member), false, TablixPosition.RowHeader, index);
				var content = FillScope(scope, member.Header);
				var members = member.Members.Select((m, i) => BuildRowMember(scope, m, i)).ToArray();

				// rowIndexer runs even when Body is empty, so the counter still advances.
				var rowIndex = rowIndexer(member);
				if (rowIndex >= 0 && tablix.Body.Length != 0)
				{
					var row = tablix.Body[rowIndex];
					var columnCrossOffset = 0;
					// Example: columnScopes [A, X, B] with X a skipped cross scope: i=0 takes cell
					// 0, X takes cross cells and bumps the offset, i=2 takes cell 1. Each cell
					// gets a body scope joining this row scope with the column scope.
					var cells = columnScopes.Select((columnScope, i) =>
					{
						if (columnScope.SkipInResult)
						{
							columnCrossOffset++;
							return CrossCells(columnScope.Parent.CrossScope.Fields);
						}

						return FillScope(new AggregateScope(string.Empty, scope, columnScope, TablixPosition.Body, -1), row.Cells[i - columnCrossOffset]);
					}).ToArray();
					rows.Add(new TablixRowEntry(cells));
				}

				// Adds a hidden row of cross cells, one per column scope, after the rows of this
				// member and its children, and appends the cross member as the last child.
				if (scope.CrossScope != null && !ReferenceEquals(member, scope.CrossScope.Member))
				{
					var crossMember = BuildCrossMember(scope, scope.CrossScope.Member);
					var crossCells = columnScopes.Select(_ => CrossCells(scope.CrossScope.Fields)).ToArray();
					rows.Add(TablixRowEntry.Hidden(crossCells));
					members = members.Concat(new[] { crossMember }).ToArray();
				}

				return new TablixMemberNode(scope, member, content, members);
			}

			/// <summary>
			/// The null result half makes Build drop these cells from the result tablix.
			/// </summary>
			private static Pair<Content> CrossCells(IEnumerable<ExpressionInfo> fields)
			{
				return new Pair<Content>(new Content(fields, (IEnumerable<Region>) null), null);
			}

			/// <summary>
			/// Cross members are skipped in the result and have no children.
			/// </summary>
			private TablixMemberNode BuildCrossMember(AggregateScope parent, TablixMember member)
			{
				var scope = new AggregateScope(member.Group, parent, GetCrossScope(member), true, TablixPosition.None, -1);
				var content = FillScope(scope, member.Header);
				return new TablixMemberNode(scope, member, content, Array.Empty<TablixMemberNode>());
			}

			/// <summary>
			/// The public constructor leaves SkipInResult false; only Hidden rows are kept out of
			/// the result.
			/// </summary>
			internal class TablixRowEntry
			{
				public readonly bool SkipInResult;
				public readonly Pair<Content>[] Cells;

				public TablixRowEntry(Pair<Content>[] cells)
				{
					Cells = cells;
				}

				private TablixRowEntry(Pair<Content>[] cells, bool skipInResult)
				{
					Cells = cells;
					SkipInResult = skipInResult;
				}

				public static TablixRowEntry Hidden(Pair<Content>[] cells)
				{
					return new TablixRowEntry(cells, true);
				}
			}

			internal class TablixMemberNode
			{
				public readonly AggregateScope Scope;
				public readonly Pair<Content> Content;
				public readonly TablixMemberNode[] Members;
				private readonly Pair<Group> group;
				private readonly Pair<Sort[]> sort;

				public TablixMemberNode(AggregateScope scope, TablixMember def, Pair<Content> content, TablixMemberNode[] members)
				{
					Scope = scope;
					Content = content;
					Members = members;
					// Without a group, group and sort stay default pairs, so both made members get
					// null group and sort.
					if (def.Group != null)
					{
						group = ProcessGroup(scope, def.Group);
						sort = ProcessSort(scope, def.Sort);
					}
				}

				/// <summary>
				/// Reads the scope's fields at call time and includes every child, hidden ones too.
				/// </summary>
				public TablixMember MakeAggregateMember()
				{
					var content = MakeContent(Scope, Content.Aggregate);
					return new TablixMember(group.Aggregate, sort.Aggregate, content, Members.Select(m => m.MakeAggregateMember()));
				}

				/// <summary>
				/// Leaves out children whose scope is SkipInResult.
				/// </summary>
				public TablixMember MakeResultMember()
				{
					return new TablixMember(group.Result, sort.Result, Content.Result, Members.Where(m => !m.Scope.SkipInResult).Select(m => m.MakeResultMember()));
				}
			}

			internal delegate int MemberIndexer(TablixMember member);
		}
	}
