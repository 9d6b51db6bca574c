/*
 * Turns an aggregated data tree into a tree of evaluated values, region by region, following the
 * report definitions. Building has two phases. First, each region, group, tablix member and cell
 * definition is compiled once into a delegate, and a parallel chain of CompileContext2 objects
 * records which running-value indices each nesting level needs. Then the root delegate runs over a
 * chain of ScopeContext objects linked by Parent and Previous, which expressions use to reach
 * enclosing scopes, sibling scopes and accumulated running values. Group lists, tablix members and
 * body rows are produced lazily and memoized, so work happens only as the output tree is read.
 * Interactive sorts, recursive levels, filters and sorts are applied to group instances before
 * their content is evaluated.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using GrapeCity.Enterprise.Data.DataEngine;
using GrapeCity.Enterprise.Data.DataEngine.Aggregates;
using GrapeCity.Enterprise.Data.DataEngine.Definitions;
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation;
using GrapeCity.Enterprise.Data.DataEngine.Extensions;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.Enterprise.Data.Expressions.Tools;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    internal sealed partial class RegionBuilder2
    {
        /// <summary>
        /// Interactive sort state consulted by list groups and dynamic tablix members when they
        /// expand; when null, instances keep the order of the aggregate tree.
        /// </summary>
        private readonly InteractiveSortState interactiveSort;
        /// <summary>
        /// Builds the expression context for a subreport from its definition and evaluated
        /// parameters; SubreportFn is its only user.
        /// </summary>
        private readonly ReportContextFn makeContext;

        /// <summary>
        /// Walks from the given context up its Parent chain and returns the region of the nearest
        /// context whose region is a tablix, or null when there is none.
        /// </summary>
        private static DataTree<Aggregate>.Tablix GetTablix(ScopeContext context)
        {
            return EnumerableHelpers.Iterate(context, c => c.Parent)
                .Select(c => c.Region)
                .OfType<DataTree<Aggregate>.Tablix>()
                .FirstOrDefault();
        }

        /// <summary>
        /// Private, so instances exist only inside Generate, and each instance carries one sort
        /// state and context factory for a single build.
        /// </summary>
        private RegionBuilder2(InteractiveSortState interactiveSort, ReportContextFn makeContext)
        {
            this.interactiveSort = interactiveSort;
            this.makeContext = makeContext;
        }

        /// <summary>
        /// Compiling must come before creating the root context: DataRegionFn fills
        /// dummyCompileContext.RunningValues, and that set is then passed to the root so the first
        /// scope can seed its running values.
        /// </summary>
        public static DataTree<object>.DataRegion Generate(
            Report report,
            Report original,
            DataTree<Aggregate>.DataRegion tree,
            InteractiveSortState interactiveSort = null,
            IExpressionContext ctx = null,
            ReportContextFn makeContext = null)
        {
            RegionBuilder2 generator = new(interactiveSort, makeContext);
            CompileContext2 dummyCompileContext = new();
            RegionDelegate fn = generator.DataRegionFn(dummyCompileContext, report, original);
            // The root context has no parent and no previous sibling, so it starts every running
            // value from its own aggregates.
            return fn(ScopeContext.CreateInstance(tree, null, null, ctx, null, null, dummyCompileContext.RunningValues));
        }

        /// <summary>
        /// Same as the other overload, but takes sorting and slicer values from one interactive
        /// state; a null state means no interactive sort and no slicers.
        /// </summary>
        public static DataTree<object>.DataRegion Generate(
            Report report,
            Report original,
            DataTree<Aggregate>.DataRegion tree,
            InteractiveState interactiveState,
            IExpressionContext ctx = null,
            ReportContextFn makeContext = null)
        {
            RegionBuilder2 generator = new(interactiveState?.Sorting, makeContext);
            CompileContext2 dummyCompileContext = new();
            RegionDelegate fn = generator.DataRegionFn(dummyCompileContext, report, original);
            // Slicers are keyed by name, so two slicers with the same name make ToDictionary
            // throw.
            var slicerDict = interactiveState?.Slicers?.ToDictionary(slicerState => slicerState.Key.Name, slicerState => slicerState.Value);
            return fn(ScopeContext.CreateInstance(tree, null, null, ctx, null, slicerDict, dummyCompileContext.RunningValues));
        }

        /// <summary>
        /// Picks a compiler by the runtime type of the definition; the original definition is
        /// walked in parallel and must be of the same type, or the cast throws.
        /// </summary>
        private RegionDelegate DataRegionFn(CompileContext2 compileContext, Region def, Region original)
        {
            switch (def)
            {
                case List list:
                    return ListFn(compileContext, list, (List)original);
                case Tablix tablix:
                    return TablixFn(compileContext, tablix, (Tablix)original);
                case Subreport subreport:
                    return SubreportFn(compileContext, subreport, (Subreport)original);
                default:
                    return RegionFn(compileContext, def, original);
            }
        }

        /// <summary>
        /// Compiles a list: the header content runs against the list's own compile context, while
        /// group content gets a child context so running values inside groups are registered one
        /// level deeper, matching the group scopes created below.
        /// </summary>
        private RegionDelegate ListFn(CompileContext2 compileContext, List def, List original)
        {
            ScopeDelegate scopeFn = GetContentFn(compileContext, def.Content, original.Content);
            CompileContext2 itemCompileContext = new CompileContext2(compileContext);
            ScopeDelegate itemFn = GetContentFn(itemCompileContext, def.GroupContent, original.GroupContent);
            // A group that exists but has no group expressions is a detail group, which changes
            // which interactive sort keys apply.
            bool isDetail = def.Group != null && def.Group.GroupExpressions.Length == 0;
            FilterFunc<ScopeContext> filterFn = FiltersFn(compileContext, def.Group);
            IteratorFn<ScopeContext> sortFn = SortFn(compileContext, def.Sort);
            Expression.LevelFn<DataTree<Aggregate>.Scope> levelFn = Expression.MakeFn<DataTree<Aggregate>.Scope>(def.Group);
            // At run time the header is evaluated at once, while the group instances are built
            // only when the list's groups are first enumerated.
            return ctx =>
            {
                DataTree<Aggregate>.List list = (DataTree<Aggregate>.List)ctx.Region;
                return new DataTree<object>.List(scopeFn(ctx), () =>
                {
                    IReadOnlyList<DataTree<Aggregate>.Scope> items = list.Groups;
                    if (interactiveSort != null)
                    {
                        // Detail lists take only sort keys with no sort scope; grouped lists take
                        // only keys whose scope equals the group's name.
                        SortKey[] sorts = ctx.GetSort(interactiveSort, original.GroupContent);
                        if (sorts != null)
                        {
                            items = isDetail ?
                                ReadOnlyListExtensions.ToReadOnlyList(SortKey.Apply(items.ToArray(), sorts.Where(s => string.IsNullOrEmpty(s.SortExpressionScope)).ToArray())) :
                                ReadOnlyListExtensions.ToReadOnlyList(SortKey.Apply(items.ToArray(), sorts.Where(s => s.SortExpressionScope == def.Group.Name).ToArray()));
                        }
                    }

                    int[] levels = null;
                    // When the group yields a level function, items may be reordered and each gets
                    // a level; items and levels stay parallel by position, which IndexedScopes and
                    // Descendants depend on.
                    if (levelFn != null)
                    {
                        var leveled = levelFn(items, s => s).ToList();
                        items = leveled.Select(keyValuePair => keyValuePair.Value).Memoize();
                        levels = leveled.Select(keyValuePair => keyValuePair.Key).ToArray();
                    }

                    // Contexts, with their indexes, Previous links and running values, are built
                    // in the order left after interactive sort and leveling; the filter and sort
                    // then work on these contexts.
                    IEnumerable<ScopeContext> scopes = IndexedScopes(ctx, items, levels, itemCompileContext);
                    scopes = sortFn(filterFn(scopes));
                    // Memoized so each group's content is evaluated once however often the groups
                    // are read.
                    return scopes.Select(scope => itemFn(scope)).Memoize();
                }, list.Name);
            };
        }

        /// <summary>
        /// Lazily creates one context per group; each links to the context yielded before it, so
        /// running values accumulate along that order, and the first one seeds them from its own
        /// scope.
        /// </summary>
        private static IEnumerable<ScopeContext> IndexedScopes(
            ScopeContext parent,
            IReadOnlyList<DataTree<Aggregate>.Scope> scopes,
            int[] levels,
            CompileContext2 compileContext)
        {
            ScopeContext previous = null;
            int index = 0;
            foreach (DataTree<Aggregate>.Scope scope in scopes)
            {
                // Without levels every item is at level zero.
                int level = levels == null ? 0 : levels[index];

                ScopeContext ctx = ScopeContext.CreateMember(scope, parent, previous, compileContext.ScopeRunningValues, index, level, compileContext.RunningValues);

                if (levels != null)
                {
                    // Copies the index because the lambda outlives this iteration; capturing index
                    // itself would see its final value.
                    int current = index;
                    ctx.GetDescendants = () => Descendants(scopes, levels, current);
                }

                yield return ctx;

                previous = ctx;
                index++;
            }
        }

        /// <summary>
        /// Yields the run of items right after the given one whose level is deeper than its level.
        /// Example: levels [0,1,2,1,0] and index 0 give items 1, 2 and 3; index 1 gives only item
        /// 2, since item 3 is not deeper than level 1.
        /// </summary>
        private static IEnumerable<DataTree<Aggregate>.Scope> Descendants(
            IReadOnlyList<DataTree<Aggregate>.Scope> items,
            int[] levels,
            int index)
        {
            for (int i = index + 1; i < items.Count && levels[i] > levels[index]; i++)
            {
                yield return items[i];
            }
        }

        /// <summary>
        /// Compiles a subreport: its header content as usual, and the inner report against a child
        /// compile context.
        /// </summary>
        private RegionDelegate SubreportFn(CompileContext2 compileContext, Subreport subreport, Subreport original)
        {
            ScopeDelegate scopeFn = GetContentFn(compileContext, subreport.Content, original.Content);
            RegionDelegate reportFn = DataRegionFn(new CompileContext2(compileContext), subreport.Report, original.Report);
            return ctx =>
            {
                var list = (DataTree<Aggregate>.List)ctx.Region;
                var scope = scopeFn(ctx);
                DataTree<object>.Scope[] frames = null;
                // The first group of the list is taken as the subreport's data scope; with no
                // groups the result has no frames.
                var reportScope = list.Groups.FirstOrDefault();
                if (reportScope != null)
                {
                    // Parameter expressions are compiled and evaluated against the current context
                    // on each call.
                    var parameters = Array.ConvertAll(subreport.Parameters, p => new DataParameter(p.Name, Eval.Compile(p.Value)(ctx).ToObject()));
                    var reportContext = makeContext(subreport.Report, parameters);
                    var region = new DataTree<Aggregate>.List(reportScope, null, null);
                    // The inner report runs from a new root context with no parent and the
                    // subreport's own expression context, so its expressions do not reach the
                    // outer scopes.
                    var result = reportFn(ScopeContext.CreateInstance(region, null, null, reportContext.ExpressionContext));
                    frames = new[] { result.Scope };
                }

                return new DataTree<object>.List(scope, frames, ctx.Region.Name);
            };
        }

        /// <summary>
        /// Any other region type yields only its header scope and an empty set of group scopes.
        /// </summary>
        private RegionDelegate RegionFn(CompileContext2 compileContext, Region def, Region original)
        {
            ScopeDelegate scopeFn = GetContentFn(compileContext, def.Content, original.Content);
            return ctx => new DataTree<object>.List(scopeFn(ctx), Array.Empty<DataTree<object>.Scope>(), ctx.Region.Name);
        }

        /// <summary>
        /// Without a group or filters the identity filter is returned; otherwise filter expressions
        /// are evaluated through SortVectorFn, so running-value calls in them are registered too.
        /// </summary>
        private FilterFunc<ScopeContext> FiltersFn(CompileContext2 compileContext, Group def)
        {
            if (def == null || def.Filters.Length == 0)
            {
                return FilterBuilder.Empty<ScopeContext>;
            }

            return FilterBuilder.Make<ScopeContext>(def.Filters, exprs => SortVectorFn(compileContext, exprs), null);
        }

        /// <summary>
        /// Compiles all sort expressions into one value vector per scope; SortHelper orders scopes
        /// by that vector using the sort definitions. No sort gives the identity iterator.
        /// </summary>
        private IteratorFn<ScopeContext> SortFn(CompileContext2 compileContext, Sort[] def)
        {
            if (def == null || def.Length == 0)
            {
                return FilterBuilder.Empty<ScopeContext>;
            }

            FilterBuilder.EvalFn<ScopeContext> expr = SortVectorFn(compileContext, def.Select(it => it.Expression));
            return SortHelper.MakeFn<ScopeContext>(def, expr);
        }

        /// <summary>
        /// Wraps the expressions in a content with no regions and reuses the content compiler, so
        /// each call evaluates every expression in order and returns the results as variants.
        /// </summary>
        private FilterBuilder.EvalFn<ScopeContext> SortVectorFn(CompileContext2 compileContext, IEnumerable<ExpressionInfo> exprs)
        {
            Content content = new Content(exprs, null);
            ScopeDelegate fn = GetContentFn(compileContext, content, content);
            return ctx => fn(ctx).Values.Select(Variant.FromObject).ToArray();
        }

        /// <summary>
        /// Compiles a content block into a delegate that produces one output scope. Field
        /// expressions are compiled once here, and their running-value calls are recorded into
        /// compileContext and, for tablix cells, into cellRunningValues.
        /// </summary>
        private ScopeDelegate GetContentFn(CompileContext2 compileContext, Content def, Content original, List<CellAggregateKey> cellRunningValues = null)
        {
            if (def == null || def.IsEmpty)
            {
                // Empty content still yields a scope carrying the aggregate scope's Id, so output
                // and input stay aligned.
                return ctx => new DataTree<object>.Scope(null, ctx.Scope.Id);
            }

            var fieldFns = Array.ConvertAll(def.Fields, field => CompileField(compileContext, field, cellRunningValues));

            // Definition regions and original regions are paired by position; each nested region
            // gets its own child compile context.
            var regionFns = ArrayConverter.ZipToArray(def.Regions, original.Regions, (inner, originalInner) =>
            {
                var cc = new CompileContext2(compileContext);
                var rfn = DataRegionFn(cc, inner, originalInner);
                // The running-value sets are read when the delegate runs, not now, so they include
                // every index registered anywhere during compilation.
                return new Func<ScopeContext, DataTree<Aggregate>.DataRegion, DataTree<object>.DataRegion>((ctx, region) => rfn(ScopeContext.CreateInstance(region, ctx, null, null, compileContext.ScopeRunningValues, null, cc.RunningValues)));
            });

            return ctx =>
            {
                // Only the first scope of a sequence seeds running values from its own aggregates;
                // later scopes get theirs by combining with Previous when their context is built.
                // Indices already present are skipped.
                if (ctx.Previous == null)
                {
                    foreach (var scopeRunningValue in compileContext.RunningValues)
                    {
                        var aggregate = ScopeContext.TryGetRunningValue(ctx.Scope, scopeRunningValue);
                        if (aggregate.HasValue && !ctx.RunningValues.RunningValues.ContainsKey(scopeRunningValue))
                        {
                            ctx.RunningValues.RunningValues.Add(scopeRunningValue, aggregate.Value);
                        }
                    }
                }

                // Field values are evaluated now; nested regions are built lazily and paired by
                // position with the aggregate scope's regions.
                return new DataTree<object>.Scope(
                    ArrayConverter.ConvertArray(fieldFns, ctx, (fieldFn, values) => fieldFn(values).ToObject()),
                    () => ArrayConverter.ZipToArray(regionFns, ctx.Scope.Regions, ctx, (fn, region, context) => fn(context, region)),
                    ctx.Scope.Id);
            };
        }

        /// <summary>
        /// Records the expression's running-value needs before compiling it.
        /// </summary>
        private static Eval.EvalFn CompileField(
            CompileContext2 compileContext,
            ExpressionInfo info,
            IList<CellAggregateKey> cellRunningValues)
        {
            FindRunningValues(compileContext, info, cellRunningValues);
            return Eval.Compile(info);
        }

        /// <summary>
        /// Walks function, compound and cast nodes of an expression and registers running-value
        /// indices; other node kinds are ignored.
        /// </summary>
        private static void FindRunningValues(
            CompileContext2 compileContext,
            ExpressionInfo info,
            IList<CellAggregateKey> cellRunningValues)
        {
            if (info == null)
            {
                return;
            }

            switch (info)
            {
                case FunctionExpressionInfo functionExpressionInfo:
                    // Each argument of GetRunningValue must be a constant. The i-th index goes to
                    // the i-th compile context up the Parent chain, starting here; all but the
                    // last also go to ScopeRunningValues. Example: GetRunningValue(4, 7) adds 4 to
                    // both sets here and 7 to RunningValues of the parent. Indices beyond the top
                    // of the chain are dropped.
                    if (functionExpressionInfo.Qualifier == null && functionExpressionInfo.MethodName == "GetRunningValue")
                    {
                        var context = compileContext;
                        var indexes = functionExpressionInfo.Arguments.Select(t => Convert.ToInt32(t.EvalConst(false), CultureInfo.InvariantCulture)).ToArray();

                        for (var i = 0; i < indexes.Length; i++)
                        {
                            if (context == null)
                            {
                                break;
                            }

                            var index = indexes[i];
                            context.RunningValues.Add(index);
                            if (i < indexes.Length - 1)
                            {
                                context.ScopeRunningValues.Add(index);
                            }

                            context = context.Parent;
                        }
                    }
                    else if (functionExpressionInfo.Qualifier == null && functionExpressionInfo.MethodName == "GetCellRunningValue" && cellRunningValues != null)
                    {
                        // The first three constants give the aggregate index and the row and
                        // column scope distances; the key also holds the cell's row, column and
                        // tablix name, so the same call in different cells is tracked apart.
                        var indexes = Array.ConvertAll(functionExpressionInfo.Arguments, t => Convert.ToInt32(t.EvalConst(false), CultureInfo.InvariantCulture));
                        cellRunningValues.Add(new CellAggregateKey(indexes[0], indexes[1], indexes[2], compileContext.Row, compileContext.Column, compileContext.Name));
                        // Further constants are registered, one per level, on the compile contexts
                        // above the tablix, both as running values and as scope running values.
                        if (indexes.Length > 3 && compileContext.Tablix != null)
                        {
                            var context = compileContext.Tablix.Parent;
                            foreach (var index in functionExpressionInfo.Arguments.Skip(3).Select(t => Convert.ToInt32(t.EvalConst(false), CultureInfo.InvariantCulture)).ToArray())
                            {
                                context.RunningValues.Add(index);
                                context.ScopeRunningValues.Add(index);
                                context = context.Parent;
                            }
                        }
                    }
                    else
                    {
                        // Any other call is searched through its qualifier and each argument, so
                        // running-value calls nested inside other calls are found.
                        FindRunningValues(compileContext, functionExpressionInfo.Qualifier, cellRunningValues);
                        foreach (ExpressionInfo argument in functionExpressionInfo.Arguments)
                        {
                            FindRunningValues(compileContext, argument, cellRunningValues);
                        }
                    }

                    break;
                case CompoundExpressionInfo compoundExpressionInfo:
                    FindRunningValues(compileContext, compoundExpressionInfo.InfoLeft, cellRunningValues);
                    FindRunningValues(compileContext, compoundExpressionInfo.InfoRight, cellRunningValues);
                    break;
                case IntrinsicCastExpressionInfo intrinsicCastExpressionInfo:
                    FindRunningValues(compileContext, intrinsicCastExpressionInfo.Value, cellRunningValues);
                    break;
            }
        }

        /// <summary>
        /// Compiles a tablix body cell. Before its fields are evaluated, the cell's running-value
        /// keys are combined into the cell context, so GetCellRunningValue can find them; the cast
        /// holds because BuildRow creates cell contexts as TablixContext.
        /// </summary>
        private ScopeDelegate ContentFn(CompileContext2 compileContext, Content def, Content original)
        {
            var runningValues = new List<CellAggregateKey>();
            ScopeDelegate scopeFn = GetContentFn(compileContext, def, original, runningValues);
            return ctx =>
            {
                RunningValueCalculator.CombineCellRunningValues((TablixContext)ctx, runningValues);
                return scopeFn(ctx);
            };
        }

        /// <summary>
        /// Compiles a tablix. Row and column member definitions get their own leaf counters, so
        /// leaf definitions are numbered separately per axis in depth-first order. Each body cell
        /// is compiled with a compile context that records its row, column, owning tablix context
        /// and tablix name.
        /// </summary>
        private RegionDelegate TablixFn(CompileContext2 compileContext, Tablix def, Tablix original)
        {
            IndexDelegate columnIndex = CreateIndexFn();
            IndexDelegate rowIndex = CreateIndexFn();
            ScopeDelegate scopeFn = GetContentFn(compileContext, def.Content, original.Content);
            MemberFnDelegate[] columnFns = CreateMemberGenerator(compileContext, def.ColumnMembers, original.ColumnMembers, columnIndex);
            MemberFnDelegate[] rowFns = CreateMemberGenerator(compileContext, def.RowMembers, original.RowMembers, rowIndex);
            ScopeDelegate[][] bodyFns = def.Body.ZipEx(
                    original.Body,
                    (row, bodyRow, originalRow) => bodyRow.Cells.ZipEx(
                            originalRow.Cells,
                            (column, cell, originalCell) => ContentFn(
                                new CompileContext2(compileContext) { Row = row, Column = column, Tablix = compileContext, Name = def.Name },
                                cell,
                                originalCell))
                        .ToArray())
                .ToArray();

            // columnMembers and rowMembers are assigned below, after the leaf lookups are created;
            // the lookups are lazy and read them only when first used, so they must not be forced
            // before both arrays are set.
            return ctx =>
            {
                MemberNode[] columnMembers = null;
                MemberNode[] rowMembers = null;

                IEnumerable<MemberNode> ColumnMembers()
                {
                    return columnMembers;
                }

                IEnumerable<MemberNode> RowMembers()
                {
                    return rowMembers;
                }

                Lazy<IEnumerable<MemberNode>> getColumnLeafs = LeafIdentity.GetLeafsFn<MemberNode>(ColumnMembers, m => m.IsLeaf, m => m.Members, false);
                Lazy<IEnumerable<MemberNode>> getRowLeafs = LeafIdentity.GetLeafsFn<MemberNode>(RowMembers, m => m.IsLeaf, m => m.Members, true);
                LeafIdentity.MemberIdResolver<MemberNode> columnIdFn = LeafIdentity.MakeIdFn(getColumnLeafs);
                LeafIdentity.MemberIdResolver<MemberNode> rowIdFn = LeafIdentity.MakeIdFn(getRowLeafs);

                var tablix = (DataTree<Aggregate>.Tablix)ctx.Region;
                var scope = scopeFn(ctx);

                // Top-level members are paired by position with the aggregate members, each under
                // a context whose parent is the tablix context.
                columnMembers = columnFns.ZipEx(
                        tablix.ColumnMembers,
                        (memberFn, member) => memberFn(ScopeContext.CreateInstance(member, ctx), columnIdFn))
                    .ToArray();

                rowMembers = rowFns.ZipEx(
                        tablix.RowMembers,
                        (memberFn, member) => memberFn(ScopeContext.CreateInstance(member, ctx), rowIdFn))
                    .ToArray();

                return new DataTree<object>.Tablix(
                    scope,
                    Array.ConvertAll(columnMembers, member => member.MakeMember()),
                    Array.ConvertAll(rowMembers, member => member.MakeMember()),
                    () =>
                    {
                        var columnLeafs = getColumnLeafs.Value.ToList();
                        return getRowLeafs.Value.Select(rowLeaf => BuildRow(tablix, rowLeaf, columnLeafs, bodyFns));
                    },
                    def.Name);
            };
        }

        /// <summary>
        /// Builds one body row: the row leaf's aggregate id picks the aggregate row, and each
        /// column leaf's id picks the cell within it.
        /// </summary>
        private static DataTree<object>.TablixRow BuildRow(
            DataTree<Aggregate>.Tablix tablix,
            MemberNode rowLeaf,
            IList<MemberNode> columnLeafs,
            ScopeDelegate[][] fns)
        {
            var rowAccu = tablix.Body[rowLeaf.AggregateId];
            var scopes = new DataTree<object>.Scope[columnLeafs.Count];
            ScopeContext previous = null;
            for (var i = 0; i < scopes.Length; i++)
            {
                var columnLeaf = columnLeafs[i];
                // Each cell's Previous is the cell to its left in the same row, so running values
                // inside a row accumulate from left to right.
                var ctx = new TablixContext(rowAccu.Cells[columnLeaf.AggregateId], rowLeaf.Context, previous, columnLeaf.Context);
                // The delegate comes from the body definition at the row leaf's and column leaf's
                // definition indexes.
                scopes[i] = fns[rowLeaf.DefIndex][columnLeaf.DefIndex](ctx);
                previous = ctx;
            }

            return new DataTree<object>.TablixRow(scopes);
        }

        /// <summary>
        /// Wraps a member factory so it runs once; later calls return the memoized result, and
        /// dropping fn releases what its closure holds.
        /// </summary>
        private static MembersDelegate MemoizeMembers(MembersDelegate fn)
        {
            IEnumerable<MemberNode> result = null;
            return () =>
            {
                if (result == null)
                {
                    result = fn().Memoize();
                    fn = null;
                }

                return result;
            };
        }

        /// <summary>
        /// Each member definition gets its own child compile context, while the leaf counter is
        /// shared across the whole axis, so numbering runs across sibling subtrees.
        /// </summary>
        private MemberFnDelegate[] CreateMemberGenerator(CompileContext2 compileContext, TablixMember[] defMembers, TablixMember[] origMembers, IndexDelegate idx)
        {
            MemberFnDelegate ToMemberFn(TablixMember def, TablixMember original)
            {
                return TablixMemberFn(new CompileContext2(compileContext), def, original, idx);
            }

            return ArrayConverter.ZipToArray<TablixMember, TablixMember, MemberFnDelegate>(defMembers, origMembers, ToMemberFn);
        }

        /// <summary>
        /// Compiles one tablix member. Its definition index is taken before its children are
        /// compiled, so leaf indexes follow depth-first order. Non-leaf definitions get -1.
        /// </summary>
        private MemberFnDelegate TablixMemberFn(CompileContext2 compileContext, TablixMember def, TablixMember original, IndexDelegate idFn)
        {
            int defIndex = idFn(def);
            FilterFunc<ScopeContext> filterFn = FiltersFn(compileContext, def.Group);
            IteratorFn<ScopeContext> sortFn = SortFn(compileContext, def.Sort);
            ScopeDelegate headerFn = GetContentFn(compileContext, def.Header, original.Header);
            MemberFnDelegate[] membersFn = CreateMemberGenerator(compileContext, def.Members, original.Members, idFn);
            Expression.LevelFn<DataTree<Aggregate>.TablixMember> levelFn = Expression.MakeFn<DataTree<Aggregate>.TablixMember>(def.Group);
            bool isDetail = DefinitionExtensions.IsDetail(original.Group);
            var runningValues = compileContext.RunningValues;

            return (ctx, idfn) =>
            {
                DataTree<Aggregate>.TablixMember member = ctx.Member;
                // A dynamic member becomes a collection node with no header and no ids; its
                // instances are built only when its children are first read.
                if (member.IsCollection)
                {
                    return MemberNode.Create(ctx, null, true, -1, -1, idfn, () =>
                    {
                        IReadOnlyList<DataTree<Aggregate>.TablixMember> members = member.Members;
                        if (interactiveSort != null)
                        {
                            // Sort keys are looked up against the original header, with the same
                            // detail and group-name rules as for lists.
                            SortKey[] sorts = ctx.GetSort(interactiveSort, original.Header);
                            if (sorts != null)
                            {
                                members = isDetail ?
                                    ReadOnlyListExtensions.ToReadOnlyList(SortKey.Apply(members.ToArray(), sorts.Where(s => string.IsNullOrEmpty(s.SortExpressionScope)).ToArray())) :
                                    ReadOnlyListExtensions.ToReadOnlyList(SortKey.Apply(members.ToArray(), sorts.Where(s => s.SortExpressionScope == def.Group.Name).ToArray()));
                            }
                        }

                        int[] levels = null;
                        if (levelFn != null)
                        {
                            var tmpMembers = levelFn(members, m => m.Header).ToArray();
                            members = tmpMembers.Select(keyValuePair => keyValuePair.Value).Memoize();
                            levels = Array.ConvertAll(tmpMembers, keyValuePair => keyValuePair.Key);
                        }

                        // Instance contexts are attached to the collection context's parent, not
                        // to the collection context, and are created before filtering and sorting.
                        IEnumerable<TablixContext> memberScopes = IndexedMembers(ctx.Parent, members, levels, runningValues);
                        memberScopes = sortFn(filterFn(memberScopes)).Cast<TablixContext>();
                        // Shared by all instances of this collection, so each child context's
                        // Previous is the child built just before it, across instance boundaries,
                        // in the order children are materialized.
                        TablixContext prevCell = null;
                        return memberScopes
                            .Select(mx => new { mx, m = mx.Member })
                            .Select(item => MemberNode.Create(item.mx, headerFn(item.mx), false, defIndex, item.m.Id, idfn,
                                () => membersFn.ZipEx(item.m.Members, (memberFn, child) => memberFn(prevCell = new TablixContext(child, item.mx, prevCell), idfn))));
                    });
                }

                // A static member evaluates its header in its own context; its children get
                // contexts with no previous sibling.
                DataTree<object>.Scope header = headerFn(ctx);
                return MemberNode.Create(
                    ctx,
                    header,
                    false,
                    defIndex,
                    member.Id,
                    idfn,
                    () => membersFn.ZipEx(member.Members, (fn, child) => fn(new TablixContext(child, ctx, null), idfn)));
            };
        }

        /// <summary>
        /// Lazily creates one member context per instance, linked to the one before it and given
        /// its index and level, the same pattern IndexedScopes uses for list groups.
        /// </summary>
        private static IEnumerable<TablixContext> IndexedMembers(
            ScopeContext parent,
            IReadOnlyList<DataTree<Aggregate>.TablixMember> members,
            int[] levels,
            HashSet<int> runningValues)
        {
            ScopeContext previous = null;
            int index = 0;
            foreach (DataTree<Aggregate>.TablixMember member in members)
            {
                int level = levels == null ? 0 : levels[index];

                TablixContext ctx = ScopeContext.CreateTablixMember(member, parent, previous, index, level, runningValues);

                if (levels != null)
                {
                    int current = index;
                    ctx.GetDescendants = () => MemberDescendants(members, levels, current);
                }

                yield return ctx;

                previous = ctx;
                index++;
            }
        }

        /// <summary>
        /// Same run of deeper-level entries as Descendants, but yields each member's header scope.
        /// </summary>
        private static IEnumerable<DataTree<Aggregate>.Scope> MemberDescendants(
            IReadOnlyList<DataTree<Aggregate>.TablixMember> members,
            int[] levels,
            int index)
        {
            for (int i = index + 1; i < members.Count && levels[i] > levels[index]; i++)
            {
                yield return members[i].Header;
            }
        }

        /// <summary>
        /// Returns a counter for member definitions: a leaf gets the next number and a non-leaf
        /// gets -1 without using one. Example: leaf, non-leaf, leaf give 0, -1, 1.
        /// </summary>
        private static IndexDelegate CreateIndexFn()
        {
            int index = 0;
            return member => !DefinitionExtensions.IsLeaf(member) ? -1 : index++;
        }

        /// <summary>
        /// Compile-time mirror of the scope nesting; FindRunningValues walks its Parent chain to
        /// register indices at the right levels.
        /// </summary>
        private class CompileContext2
        {
            public CompileContext2 Parent { get; private set; }

            public CompileContext2 Tablix { get; set; }

            public string Name { get; set; }

            public int Row { get; set; }

            public int Column { get; set; }

            /// <summary>
            /// Indices whose value a scope combines with its previous sibling's, as opposed to
            /// restarting from its own aggregate.
            /// </summary>
            public readonly HashSet<int> ScopeRunningValues = new HashSet<int>();
            /// <summary>
            /// Every running-value index this level must hold, seeded from the first scope of a
            /// sequence.
            /// </summary>
            public readonly HashSet<int> RunningValues = new HashSet<int>();

            /// <summary>
            /// Row and Column are inherited so content nested inside a cell keeps the cell's
            /// coordinates; Tablix and Name are not inherited.
            /// </summary>
            public CompileContext2(CompileContext2 parent = null)
            {
                Parent = parent;
                if (parent != null)
                {
                    Row = parent.Row;
                    Column = parent.Column;
                }
            }
        }

        /// <summary>
        /// Run-time context of one scope, used by compiled expressions. Parent leads to enclosing
        /// scopes, Previous to the preceding sibling, and Region is set only on contexts created
        /// for a region.
        /// </summary>
        private class ScopeContext : ICoreContext, Eval.IContext
        {
            public readonly ScopeContext Parent;
            public readonly ScopeContext Previous;
            public DataTree<Aggregate>.DataRegion Region;
            public readonly DataTree<Aggregate>.Scope Scope;
            public int Level;
            public Func<IEnumerable<DataTree<Aggregate>.Scope>> GetDescendants;
            public readonly Dictionary<string, Variant> Slicers;

            /// <summary>
            /// Position of a group instance among its siblings; -1 for contexts that are not group
            /// instances, which makes GetGroupIndex return Null.
            /// </summary>
            protected int groupIndex = -1;
            public RunningValueSet RunningValues = EmptyRunningValueSet.Instance;

            protected ScopeContext(
                DataTree<Aggregate>.Scope scope,
                ScopeContext parent,
                RunningValueSet runningValues,
                ScopeContext previous = null,
                IExpressionContext expressionContext = null)
            {
                Scope = scope;
                Parent = parent;
                Previous = previous;
                // Slicers pass down from the parent unless a region constructor overrides them.
                Slicers = parent?.Slicers;

                // local "app" should not be overwritten by child context if child context is created from custom expression context
                App = expressionContext ?? parent?.App;
                RunningValues = runningValues;
            }

            /// <summary>
            /// When hasRunningValues is false the shared empty set is used and no running values
            /// are tracked.
            /// </summary>
            public ScopeContext(
                DataTree<Aggregate>.Scope scope,
                ScopeContext parent,
                ScopeContext previous = null,
                IExpressionContext expressionContext = null,
                HashSet<int> scopeRunningValues = null,
                bool hasRunningValues = true)
                : this(
                    scope,
                    parent,
                    hasRunningValues ? RunningValueCalculator.CreateCtx(scopeRunningValues, previous, scope) : EmptyRunningValueSet.Instance,
                    previous,
                    expressionContext)
            {
            }

            /// <summary>
            /// Running values are tracked only when either index set has entries; only a first
            /// region context seeds from its own aggregates.
            /// </summary>
            private ScopeContext(
                DataTree<Aggregate>.DataRegion region,
                ScopeContext parent,
                ScopeContext previous = null,
                IExpressionContext expressionContext = null,
                HashSet<int> scopeRunningValues = null,
                Dictionary<string, Variant> slicers = null,
                HashSet<int> runningValues = null)
                : this(region.Scope, parent, previous, expressionContext, scopeRunningValues, scopeRunningValues?.Count > 0 || runningValues?.Count > 0)
            {
                Region = region;

                // to override the slicer propagation from Parent
                if (slicers != null)
                {
                    Slicers = slicers;
                }

                if (previous == null && runningValues != null)
                {
                    foreach (var value in runningValues)
                    {
                        var aggregate = TryGetRunningValue(Scope, value);
                        if (aggregate.HasValue)
                        {
                            RunningValues.RunningValues.Add(value, aggregate.Value);
                        }
                    }
                }
            }

            /// <summary>
            /// Each nested region is treated as a list; children have no previous sibling, and
            /// every access builds a new memoized sequence.
            /// </summary>
            public IEnumerable<ScopeContext> Children => Scope.Regions.SelectMany(region => CreateChildren(region)).Memoize();

            public RecordSet Data => RecordSet.Empty;

            public IExpressionContext App { get; private set; }

            /// <summary>
            /// A tablix region gets a TablixContext, which takes no slicers argument and so
            /// inherits the parent's slicers.
            /// </summary>
            public static ScopeContext CreateInstance(
                DataTree<Aggregate>.DataRegion region,
                ScopeContext parent,
                ScopeContext previous = null,
                IExpressionContext expressionContext = null,
                HashSet<int> scopeRunningValues = null,
                Dictionary<string, Variant> slicers = null,
                HashSet<int> runningValues = null)
            {
                return region is DataTree<Aggregate>.Tablix
                    ? new TablixContext(region, parent, previous, expressionContext, scopeRunningValues, runningValues)
                    : new ScopeContext(region, parent, previous, expressionContext, scopeRunningValues, slicers, runningValues);
            }

            public static ScopeContext CreateMember(
                DataTree<Aggregate>.Scope scope,
                ScopeContext parent,
                ScopeContext previous,
                HashSet<int> scopeRunningValues,
                int memberIndex,
                int level,
                HashSet<int> runningValues)
            {
                return new ScopeContext(scope, parent, previous, scopeRunningValues, memberIndex, level, runningValues);
            }

            /// <summary>
            /// Returns null when the scope has no values or the index is outside them, so seeding
            /// skips indices the scope lacks.
            /// </summary>
            internal static Aggregate? TryGetRunningValue(DataTree<Aggregate>.Scope scope, int index)
            {
                if (scope?.Values == null || scope.Values.Count() <= 0 || index < 0 || index >= scope.Values.Count())
                {
                    return null;
                }

                return scope.Values[index];
            }

            public static TablixContext CreateInstance(
                DataTree<Aggregate>.TablixMember member,
                ScopeContext parent,
                ScopeContext previous = null)
            {
                return new TablixContext(member, parent, previous);
            }

            public static TablixContext CreateTablixMember(
                DataTree<Aggregate>.TablixMember member,
                ScopeContext parent,
                ScopeContext previous,
                int memberIndex,
                int level,
                HashSet<int> runningValues)
            {
                return new TablixContext(member, parent, previous, memberIndex, level, runningValues);
            }

            /// <summary>
            /// Used for list group instances: records index and level, and seeds running values
            /// only when there is no previous sibling.
            /// </summary>
            private ScopeContext(
                DataTree<Aggregate>.Scope scope,
                ScopeContext parent,
                ScopeContext previous,
                HashSet<int> runningValues,
                int memberIndex,
                int level,
                HashSet<int> runningValuesIdxs)
                : this(scope, parent, previous, null, runningValues, runningValues.Count > 0 || runningValuesIdxs.Count > 0)
            {
                groupIndex = memberIndex;
                Level = level;

                if (previous == null)
                {
                    foreach (var i in runningValuesIdxs)
                    {
                        var aggregate = TryGetRunningValue(Scope, i);
                        if (aggregate.HasValue)
                        {
                            RunningValues.RunningValues.Add(i, aggregate.Value);
                        }
                    }
                }
            }

            ICoreContext ICoreContext.Parent => Parent;

            ICoreContext ICoreContext.Previous => Previous;

            public ICoreContext FindPrevious(PathItem[] path)
            {
                return PathResolver.FindPrevious(this, path);
            }

            /// <summary>
            /// Returns Null when there are no slicers or none with that name.
            /// </summary>
            public Variant GetSlicer(string name)
            {
                Variant value = default;
                if (!(Slicers?.TryGetValue(name, out value) ?? false))
                {
                    return Variant.Null;
                }

                return value;
            }

            /// <summary>
            /// Axis 0 starts from this context; any other axis starts from the cell's column
            /// context. After climbing parent steps, a missing or empty scope gives Zero outside a
            /// tablix cell, or else the nearest non-zero column level.
            /// </summary>
            public Variant GetLevel(int parent, int axis)
            {
                var current = axis == 0 ? this : ((TablixContext)this).Column;
                while (current != null && parent-- > 0)
                {
                    current = current.Parent;
                }

                return current == null || current.Scope.IsEmpty
                    ? ((this as TablixContext)?.Column == null ? Variant.Zero : new Variant(GetClosestNonZeroLevel()))
                    : new Variant(current.Level);
            }

            /// <summary>
            /// Starts at the column context's level and climbs its parents until a non-zero level
            /// appears; returns 0 if none does.
            /// </summary>
            private int GetClosestNonZeroLevel()
            {
                var currLevel = ((TablixContext)this).Column.Level;
                var current = ((TablixContext)this).Column.Parent;
                while (currLevel == 0 && current != null)
                {
                    currLevel = current.Level;
                    current = current.Parent;
                }

                return currLevel;
            }

            /// <summary>
            /// Climbs parent steps on the chosen axis and reads the aggregate at index; when
            /// recursive and the scope has leveled descendants, their aggregates are combined in
            /// first.
            /// </summary>
            public Variant GetAggregate(int index, int parent, int axis, bool recursive)
            {
                var scope = axis == 0 ? this : ((TablixContext)this).Column;
                while (scope != null && parent-- > 0)
                {
                    scope = scope.Parent;
                }

                if (scope == null || scope.Scope == null)
                {
                    return Variant.Null;
                }

                var ret = scope.Scope.Values[index];
                if (recursive && scope.GetDescendants != null)
                {
                    foreach (var child in scope.GetDescendants())
                    {
                        ret = ret.Combine(ref child.Values[index]);
                    }
                }

                return ret.GetValue();
            }

            /// <summary>
            /// Climbs parent steps, then reads the aggregate at index from the scope of the nested
            /// region at position region.
            /// </summary>
            public Variant GetRegionAggregate(int index, int parent, int region)
            {
                var scope = this;
                while (scope != null && parent-- > 0)
                {
                    scope = scope.Parent;
                }

                if (scope == null || scope.Scope == null)
                {
                    return Variant.Null;
                }

                return scope.Scope.Regions[region].Scope.Values[index].GetValue();
            }

            /// <summary>
            /// Reads this context's accumulated value for the index; the index must have been
            /// registered and seeded during building.
            /// </summary>
            public Aggregate GetRunningValue(int index)
            {
                return RunningValues.RunningValues[index];
            }

            public Variant GetRunningValue(int[] aggregates)
            {
                return RunningValueCalculator.GetRunningValue(this, aggregates);
            }

            public Variant GetCellRunningValue(int[] data)
            {
                return RunningValueCalculator.GetCellRunningValue(this, data);
            }

            /// <summary>
            /// Collects interactive sort keys for the given content. It walks from this context up
            /// through its parents, reading the rules stored under each scope Id; an expression
            /// already seen nearer to this context wins. Returns null when nothing applies.
            /// </summary>
            public SortKey[] GetSort(InteractiveSortState store, Content details)
            {
                if (store == null || store.Count == 0)
                {
                    return null;
                }

                HashSet<ExpressionInfo> set = new HashSet<ExpressionInfo>();

                // Replaces an expression that matches a content field with a GetValue call on that
                // field's index, so the sort reuses the field's value.
                ExpressionInfo BindField(ExpressionInfo expr)
                {
                    var index = Array.FindIndex(details.Fields, t => t == expr);
                    return index >= 0
                        ? new FunctionExpressionInfo("", expr.ResultType, null, "GetValue", new ExpressionInfo[] { new ConstantExpressionInfo("", index, ExpressionResultType.Int, true) })
                        : expr;
                }

                var result = new List<SortKey>();
                for (var ctx = this; ctx != null; ctx = ctx.Parent)
                {
                    var rules = store.Get(ctx.Scope.Id);
                    if (rules == null)
                    {
                        continue;
                    }

                    foreach (var rule in rules)
                    {
                        var agg = AggregateHelper.Describe(rule.SortExpression as FunctionExpressionInfo);
                        // An aggregate that names a scope other than the rule's scope does not
                        // apply here.
                        if (agg != null && agg.IsScopeSpecified && agg.ScopeName != rule.SortExpressionScope)
                        {
                            continue;
                        }

                        if (set.Contains(rule.SortExpression))
                        {
                            continue;
                        }

                        // Plain expressions are matched to a field directly; aggregates are
                        // matched to a field calling the same aggregate function with an equal
                        // first argument.
                        int index = agg == null || agg.Arguments == null || agg.Arguments.Length == 0
                            ? DefinitionExtensions.IndexOfListField(details, rule.SortExpression)
                            : Array.FindIndex(details.Fields, a => a is FunctionExpressionInfo f
                                                                   && f.MethodName == AggregateFunctions.Name(agg.Func)
                                                                   && f.Arguments.Any()
                                                                   && f.Arguments[0].Equals(agg.Arguments[0]));
                        if (index >= 0)
                        {
                            result.Add(new SortKey(rule.SortExpressionScope, index, rule.Direction));
                        }
                        else
                        {
                            // With no matching field, the expression is compiled with field
                            // references bound by index.
                            var expr = rule.SortExpression.Replace(BindField);
                            result.Add(new SortKey(rule.SortExpressionScope, Eval.Compile(expr), rule.Direction));
                        }

                        set.Add(rule.SortExpression);
                    }
                }

                if (result.Count == 0)
                {
                    return null;
                }

                return result.ToArray();
            }

            /// <summary>
            /// Returns the index of the group instance distance levels up on the axis, or Null when
            /// there is none or it is not a group instance.
            /// </summary>
            public Variant GetGroupIndex(int distance, int axis)
            {
                return Parent != null && GetParent(distance, axis, out var parent) && parent.groupIndex >= 0
                    ? new Variant(parent.groupIndex)
                    : Variant.Null;
            }

            /// <summary>
            /// Distance 0 is this context; each step moves to a parent. The loop only returns a
            /// context that itself has a parent, so the root is never returned. Example: distance 1
            /// gives Parent when Parent has a parent.
            /// </summary>
            private bool GetParent(int distance, int axis, out ScopeContext parent)
            {
                parent = axis == 0 ? this : ((TablixContext)this).Column;
                if (distance < 0 || parent == null)
                {
                    return false;
                }

                var i = 0;
                while (parent.Parent != null)
                {
                    if (i == distance)
                    {
                        return true;
                    }

                    parent = parent.Parent;
                    i++;
                }

                parent = null;
                return false;
            }

            private IEnumerable<ScopeContext> CreateChildren(DataTree<Aggregate>.DataRegion region)
            {
                return ((DataTree<Aggregate>.List)region).Groups.Select(e => CreateChild(e));
            }

            /// <summary>
            /// Child contexts have no previous sibling and no scope running-value indices.
            /// </summary>
            private ScopeContext CreateChild(DataTree<Aggregate>.Scope scope)
            {
                return new ScopeContext(scope, this, null, null, null, true);
            }
        }

        /// <summary>
        /// Storage for running values: which indices combine with the previous sibling, the
        /// accumulated value per index, and per-cell values for tablix cells.
        /// </summary>
        private abstract class RunningValueSet
        {
            public abstract HashSet<int> ScopeRunningValues { get; }

            public abstract Dictionary<int, Aggregate> RunningValues { get; }

            public abstract Dictionary<CellKey, Aggregate> CellRunningValues { get; }

            public abstract Dictionary<CellAggregateKey, Aggregate> ScopeCellRunningValues { get; }
        }

        /// <summary>
        /// Shared placeholder for contexts that track nothing; its index set is new on each read,
        /// so additions to it are lost, and its dictionaries are null.
        /// </summary>
        private class EmptyRunningValueSet : RunningValueSet
        {
            public static EmptyRunningValueSet Instance = new EmptyRunningValueSet();

            public override HashSet<int> ScopeRunningValues
            {
                get
                {
                    return new HashSet<int>();
                }
            }

            public override Dictionary<int, Aggregate> RunningValues
            {
                get
                {
                    return null;
                }
            }

            public override Dictionary<CellKey, Aggregate> CellRunningValues
            {
                get
                {
                    return null;
                }
            }

            public override Dictionary<CellAggregateKey, Aggregate> ScopeCellRunningValues
            {
                get
                {
                    return null;
                }
            }
        }

        /// <summary>
        /// Running-value store for list scopes; it has no cell maps.
        /// </summary>
        private class ChildRunningValueSet : RunningValueSet
        {
            private readonly HashSet<int> scopeRunningValues;
            private readonly Dictionary<int, Aggregate> runningValues = new Dictionary<int, Aggregate>();

            public ChildRunningValueSet(HashSet<int> vals)
            {
                this.scopeRunningValues = vals;
            }

            public override HashSet<int> ScopeRunningValues
            {
                get
                {
                    return this.scopeRunningValues;
                }
            }

            public override Dictionary<int, Aggregate> RunningValues
            {
                get
                {
                    return this.runningValues;
                }
            }

            public override Dictionary<CellKey, Aggregate> CellRunningValues
            {
                get
                {
                    return null;
                }
            }

            public override Dictionary<CellAggregateKey, Aggregate> ScopeCellRunningValues
            {
                get
                {
                    return null;
                }
            }
        }

        private static partial class PathResolver
        {
            /// <summary>
            /// Resolves the scope that a path names in the previous instance of an enclosing scope.
            /// Tablix paths go to FindPreviousInTablix. Otherwise the path is read innermost first:
            /// the search keys are collected while climbing, and after the previous outer scope is
            /// found, the path is walked back down matching regions by position and groups by key.
            /// Any missing step gives null.
            /// </summary>
            public static ICoreContext FindPrevious(ScopeContext current, PathItem[] path)
            {
                if (path.Length != 0 && path[0].ItemType == PathItemType.Tablix)
                {
                    return FindPreviousInTablix((TablixContext)current, path);
                }

                ScopeContext start = CollectSearchKeys(current, path, out List<List<Variant>> searchKeys);
                if (start == null)
                {
                    return null;
                }

                ScopeContext evalContext = FindPreviousScope(start);
                if (evalContext == null)
                {
                    return null;
                }

                // Keys and path are reversed so the descent runs outermost first, matching the
                // order of the climb in reverse.
                searchKeys.Reverse();
                path = path.Reverse().ToArray();
                DataTree<Aggregate>.Scope scope = evalContext.Scope;
                DataTree<Aggregate>.List list = evalContext.Region as DataTree<Aggregate>.List;
                for (int i = 0; i < path.Length; i++)
                {
                    PathItem param = path[i];
                    if (param.IsRegion)
                    {
                        if (scope == null)
                        {
                            return null;
                        }

                        list = scope.Regions.ElementAtOrDefault(param.Indices[0]) as DataTree<Aggregate>.List;
                        if (list == null)
                        {
                            return null;
                        }

                        evalContext = ScopeContext.CreateInstance(list, evalContext);
                    }
                    else
                    {
                        if (list == null)
                        {
                            return null;
                        }

                        // A group matches when its values at the path's indices equal the keys
                        // taken from the current scope at that level.
                        scope = list.Groups.FirstOrDefault(group =>
                        {
                            var groupContext = new ScopeContext(group, evalContext);
                            return ArrayHelpers.ArrEq(
                                Array.ConvertAll(param.Indices, index => groupContext.Scope.Values[index].GetValue()),
                                searchKeys[i].ToArray());
                        });
                        if (scope == null)
                        {
                            return null;
                        }

                        evalContext = new ScopeContext(scope, evalContext);
                    }
                }

                return scope != null ? evalContext : null;
            }

            /// <summary>
            /// Returns Previous when present. Otherwise it climbs to the nearest ancestor that has
            /// a previous sibling, counting region levels, then descends from that sibling through
            /// last children that many times. Example: if only the grandparent has a previous
            /// sibling and it has a region, depth is 2, giving the last child of that sibling's
            /// last child.
            /// </summary>
            private static ScopeContext FindPreviousScope(ScopeContext context)
            {
                ScopeContext previous = context.Previous;
                if (previous != null)
                {
                    return previous;
                }

                int depth = 1;
                ScopeContext parent = context.Parent;
                while (parent != null)
                {
                    previous = parent.Previous;
                    if (previous != null)
                    {
                        break;
                    }

                    parent = parent.Parent;
                    if (parent?.Region != null)
                    {
                        depth++;
                    }
                }

                if (previous == null)
                {
                    return null;
                }

                for (; depth > 0; depth--)
                {
                    ScopeContext last = previous.Children?.LastOrDefault();
                    if (last == null)
                    {
                        break;
                    }

                    previous = last;
                }

                return previous;
            }

            /// <summary>
            /// Climbs one parent per path item, recording the scope's values at the item's indices
            /// for groups and an empty list for regions; returns the ancestor reached, or null if
            /// the chain ends first.
            /// </summary>
            private static ScopeContext CollectSearchKeys(ScopeContext scope, IEnumerable<PathItem> path, out List<List<Variant>> searchKeys)
            {
                searchKeys = new List<List<Variant>>();
                foreach (PathItem item in path)
                {
                    if (scope == null)
                    {
                        break;
                    }

                    List<Variant> keys = new List<Variant>();
                    if (!item.IsRegion)
                    {
                        keys.AddRange(item.Indices.Select(index => scope.Scope.Values[index].GetValue()));
                    }

                    searchKeys.Add(keys);
                    scope = scope.Parent;
                }

                return scope;
            }

            /// <summary>
            /// Resolves a previous-scope path inside a tablix. The leading tablix item is dropped,
            /// and a column marker is dropped too when the current context has no column. Climbing
            /// pushes how to return to the same position; once a previous sibling is found, the
            /// pushed items are popped to descend from it.
            /// </summary>
            private static ICoreContext FindPreviousInTablix(TablixContext current, PathItem[] path)
            {
                DataTree<Aggregate>.Tablix tablix = GetTablix(current);
                path = path.Skip(1).ToArray();
                bool isColumn = path.Length != 0 && path[0].ItemType == PathItemType.Column;
                bool noColumn = current.Column == null;
                if (isColumn && noColumn)
                {
                    path = path.Skip(1).ToArray();
                }

                Stack<ScopePathItem> stack = new Stack<ScopePathItem>();
                TablixContext context = current;
                bool inScope = false;
                bool found = false;
                foreach (PathItem item in path)
                {
                    switch (item.ItemType)
                    {
                        // Items after a scope marker look for a previous sibling instead of
                        // recording header values.
                        case PathItemType.Scope:
                            inScope = true;
                            break;
                        case PathItemType.Member:
                            stack.Push(ScopePathItem.Idx(item.Indices[0]));
                            break;
                        case PathItemType.Group:
                            if (!inScope)
                            {
                                DataTree<Aggregate>.TablixMember member = context.Member;
                                if (member?.Header != null && member.Header.Values.Length != 0)
                                {
                                    stack.Push(ScopePathItem.Values(Array.ConvertAll(member.Header.Values, value => value.GetValue())));
                                }

                                context = (TablixContext)context.Parent;
                            }
                            else if (context.Previous != null)
                            {
                                context = (TablixContext)context.Previous;
                                found = true;
                            }
                            else
                            {
                                // With no previous sibling at this level, the search climbs on and
                                // later descends into the last member.
                                stack.Push(ScopePathItem.Last());
                                context = (TablixContext)context.Parent;
                            }

                            break;
                        case PathItemType.Column:
                            context = context.Column;
                            break;
                        default:
                            context = (TablixContext)context.Parent;
                            break;
                    }

                    if (found)
                    {
                        break;
                    }
                }

                if (!found)
                {
                    return null;
                }

                DataTree<Aggregate>.TablixMember target = context.Member;
                while (stack.Count > 0)
                {
                    ScopePathItem pathItem = stack.Pop();
                    // Candidates are the target's children, or the axis's top-level members before
                    // any target is chosen.
                    DataTree<Aggregate>.TablixMember[] candidates = target != null
                        ? target.Members.ToArray()
                        : isColumn ? tablix.ColumnMembers : tablix.RowMembers;
                    switch (pathItem.Type)
                    {
                        case ScopePathItemType.Index:
                            target = candidates[pathItem.Index];
                            break;
                        case ScopePathItemType.Last:
                            target = candidates.Last();
                            break;
                        case ScopePathItemType.Values:
                            target = candidates.FirstOrDefault(m => ArrayHelpers.ArrEq(m.Header.Values.Select(value => value.GetValue()).ToArray(), pathItem.ScopeValues));
                            break;
                    }

                    if (target != null && !target.IsCollection)
                    {
                        context = new TablixContext(target, context, null);
                    }
                }

                if (target == null)
                {
                    return null;
                }

                // Without a column context, the result is a plain scope over the target's header.
                if (noColumn)
                {
                    return new ScopeContext(target.Header, context, null, null, null, true);
                }

                // Only leaf members carry body ids; non-leaf targets cannot name a cell.
                if (target.Id < 0)
                {
                    return null;
                }

                // A row path keeps the current column; a column path keeps the current row and
                // attaches the found column context.
                if (!isColumn)
                {
                    return new TablixContext(tablix.Body[target.Id].Cells[current.Column.Member.Id], context, null);
                }

                return new TablixContext(tablix.Body[((TablixContext)current.Parent).Member.Id].Cells[target.Id], current.Parent, null, context);
            }

            internal partial class ScopePathItem
            {
                /// <summary>
                /// Header values to match when descending; used by Values items.
                /// </summary>
                public Variant[] ScopeValues;
                /// <summary>
                /// Child position to pick when descending; used by Index items.
                /// </summary>
                public int Index;

                public static ScopePathItem Values(Variant[] values)
                {
                    return new ScopePathItem { Type = ScopePathItemType.Values, ScopeValues = values };
                }

                public static ScopePathItem Last()
                {
                    return new ScopePathItem { Type = ScopePathItemType.Last };
                }

                public static ScopePathItem Idx(int idx)
                {
                    return new ScopePathItem { Type = ScopePathItemType.Index, Index = idx };
                }

                /// <summary>
                /// Renders the item as Last, Index(n) or Values(...).
                /// </summary>
                public override string ToString()
                {
                    switch (Type)
                    {
                        case ScopePathItemType.Last:
                            return "Last";
                        case ScopePathItemType.Index:
                            return string.Format("Index({0})", Index);
                        case ScopePathItemType.Values:
                            return "Values(" + string.Join(",", ScopeValues) + ")";
                        default:
                            return base.ToString();
                    }
                }
            }

            /// <summary>
            /// How a popped path item chooses a member: by matching header values, by position, or
            /// the last one.
            /// </summary>
            private enum ScopePathItemType
            {
                Values = 0,
                Index = 1,
                Last = 2,
            }
        }

        private static class RunningValueCalculator
        {
            /// <summary>
            /// Reads the first index from this context, then for each index from the second to the
            /// next-to-last, climbs one parent and combines in that parent's previous sibling's
            /// value. Example: [4,7,9] gives this[4] combined with Parent.Previous[7]; index 9 is
            /// not read. One or two indices return this[first]; none returns Null.
            /// </summary>
            public static Variant GetRunningValue(ScopeContext scope, int[] aggregateIndexes)
            {
                if (aggregateIndexes.Length == 0)
                {
                    return Variant.Null;
                }

                var rv = scope.GetRunningValue(aggregateIndexes[0]);
                var parent = scope.Parent;
                foreach (var i in aggregateIndexes.Take(Math.Max(aggregateIndexes.Length - 1, 1)).Skip(1))
                {
                    if (parent.Previous != null)
                    {
                        var previousValue = parent.Previous.GetRunningValue(i);
                        rv = rv.Combine(ref previousValue);
                    }

                    parent = parent.Parent;
                }

                return rv.GetValue();
            }

            /// <summary>
            /// Starts from the outermost enclosing tablix context's parent; if that parent has a
            /// previous sibling, the values at indices after the first three are combined from the
            /// previous siblings while climbing. The result is that combined with this cell's own
            /// accumulated value, keyed by the first three indices.
            /// </summary>
            public static Variant GetCellRunningValue(ScopeContext scope, int[] data)
            {
                var current = scope;
                Aggregate? previousAggregate = null;

                current = FindTablixContext(current);
                current = current.Parent;
                if (current.Previous != null)
                {
                    foreach (var i in data.Skip(3))
                    {
                        if (current.Previous != null)
                        {
                            var prevValue = current.Previous.GetRunningValue(i);
                            previousAggregate = previousAggregate == null ? prevValue : previousAggregate.Value.Combine(ref prevValue);
                        }

                        current = current.Parent;
                    }
                }

                var currentAggregate = scope.RunningValues.CellRunningValues[new CellKey(data[0], data[1], data[2])];

                return previousAggregate.HasValue ? previousAggregate.Value.Combine(ref currentAggregate).GetValue() : currentAggregate.GetValue();
            }

            /// <summary>
            /// The first scope of a sequence starts from the given indices; later scopes inherit
            /// the previous sibling's index set and combine with its values.
            /// </summary>
            public static RunningValueSet CreateCtx(HashSet<int> scopeRunningValues, ScopeContext previous, DataTree<Aggregate>.Scope scope)
            {
                if (previous == null)
                {
                    return new ChildRunningValueSet(scopeRunningValues);
                }

                var result = new ChildRunningValueSet(previous.RunningValues.ScopeRunningValues);
                CombineRunningValues(scope, previous.RunningValues, result);
                return result;
            }

            /// <summary>
            /// For each index the previous sibling holds: an index outside the scope set restarts
            /// from this scope's aggregate, and any other index is combined. A null set combines
            /// all. Example: previous 10, this 5 gives 15 when combined, 5 when restarted.
            /// </summary>
            public static void CombineRunningValues(DataTree<Aggregate>.Scope scope, RunningValueSet previous, RunningValueSet result)
            {
                foreach (var runningValue in previous.RunningValues)
                {
                    if (result.ScopeRunningValues != null && !result.ScopeRunningValues.Contains(runningValue.Key))
                    {
                        result.RunningValues.Add(runningValue.Key, scope.Values[runningValue.Key]);
                        continue;
                    }

                    var fromPrevious = runningValue.Value;
                    var fromCurrent = scope.Values[runningValue.Key];

                    var combine = fromPrevious.Combine(ref fromCurrent);
                    result.RunningValues.Add(runningValue.Key, combine);
                }
            }

            /// <summary>
            /// Accumulates each cell running value into an owner context: the row ancestor when a
            /// row distance is given, the column ancestor when a column distance is given (this
            /// wins over the row), or the outermost tablix context. The first cell evaluated seeds
            /// the owner; later cells combine with it, so totals follow evaluation order.
            /// </summary>
            public static void CombineCellRunningValues(TablixContext ctx, IEnumerable<CellAggregateKey> cellRunningValues)
            {
                foreach (var cell in cellRunningValues)
                {
                    ScopeContext scope = null;
                    if (cell.RowScopeDistance > -1)
                    {
                        scope = CurrentTablixParentContext(ctx.Parent, cell.RowScopeDistance);
                    }

                    if (cell.ColScopeDistance > -1)
                    {
                        scope = CurrentTablixParentContext(ctx.Column, cell.ColScopeDistance);
                    }

                    if (scope == null)
                    {
                        scope = FindTablixContext(ctx);
                    }

                    if (scope.RunningValues.ScopeCellRunningValues.ContainsKey(cell))
                    {
                        var key = new CellKey(cell);
                        // A cell already holding this key keeps its value, so evaluating the same
                        // cell twice does not add it twice.
                        if (ctx.RunningValues.CellRunningValues.ContainsKey(key))
                        {
                            continue;
                        }

                        var result = scope.RunningValues.ScopeCellRunningValues[cell].Combine(ref ctx.Scope.Values[cell.Index]);
                        ctx.RunningValues.CellRunningValues.Add(key, result);
                        scope.RunningValues.ScopeCellRunningValues[cell] = result;
                        continue;
                    }

                    var aggregate = ctx.Scope.Values[cell.Index];
                    ctx.RunningValues.CellRunningValues.Add(new CellKey(cell), aggregate);

                    scope.RunningValues.ScopeCellRunningValues.Add(cell, aggregate);
                }
            }

            /// <summary>
            /// Climbs to the root and keeps the last tablix context passed, so the outermost
            /// enclosing tablix wins; the starting context itself is not checked.
            /// </summary>
            private static ScopeContext FindTablixContext(ScopeContext ctx)
            {
                ScopeContext scope = null;
                ScopeContext parent = ctx;
                while (parent.Parent != null)
                {
                    parent = parent.Parent;
                    if (parent.Region is DataTree<Aggregate>.Tablix)
                    {
                        scope = parent;
                    }
                }

                return scope;
            }

            /// <summary>
            /// Climbs exactly distance parents; 0 returns the given context.
            /// </summary>
            private static ScopeContext CurrentTablixParentContext(ScopeContext scope, int distance)
            {
                ScopeContext parent = scope;
                for (var i = 0; i < distance; i++)
                {
                    parent = parent.Parent;
                }

                return parent;
            }
        }

        /// <summary>
        /// Dictionary key for one cell running value; as a struct it compares by all fields, so
        /// index, scope distances, cell position and tablix name must all match.
        /// </summary>
        private struct CellAggregateKey
        {
            public readonly int Index;
            public readonly int RowScopeDistance;
            public readonly int ColScopeDistance;
            public readonly int Row;
            public readonly int Column;
            public readonly string Name;

            public CellAggregateKey(int index, int rowScopeDistance, int colScopeDistance, int row, int col, string name)
            {
                this.Index = index;
                this.RowScopeDistance = rowScopeDistance;
                this.ColScopeDistance = colScopeDistance;
                this.Row = row;
                this.Column = col;
                this.Name = name;
            }
        }

        /// <summary>
        /// Per-cell key; when built from a CellAggregateKey, Row and Column hold the scope
        /// distances, which matches the lookup from GetCellRunningValue's first three constants.
        /// </summary>
        private struct CellKey
        {
            public int Index;
            public int Row;
            public int Column;

            public CellKey(int index, int row, int col)
            {
                this.Index = index;
                this.Row = row;
                this.Column = col;
            }

            public CellKey(CellAggregateKey scopeCellAggregateKey)
            {
                this.Index = scopeCellAggregateKey.Index;
                this.Row = scopeCellAggregateKey.RowScopeDistance;
                this.Column = scopeCellAggregateKey.ColScopeDistance;
            }
        }

        /// <summary>
        /// Running-value store for tablix contexts, with the cell maps CombineCellRunningValues
        /// fills; a null index set means every value combines.
        /// </summary>
        private class ContextRunningValueSet : RunningValueSet
        {
            private readonly HashSet<int> scopeRunningValues;
            private readonly Dictionary<int, Aggregate> runningValues = new Dictionary<int, Aggregate>();

            private readonly Dictionary<CellKey, Aggregate> cellRunningValues =
                new Dictionary<CellKey, Aggregate>();

            private readonly Dictionary<CellAggregateKey, Aggregate> scopeCellRunningValues =
                new Dictionary<CellAggregateKey, Aggregate>();

            public ContextRunningValueSet(HashSet<int> runningValues = null)
            {
                this.scopeRunningValues = runningValues;
            }

            public override HashSet<int> ScopeRunningValues
            {
                get
                {
                    return this.scopeRunningValues;
                }
            }

            public override Dictionary<int, Aggregate> RunningValues
            {
                get
                {
                    return this.runningValues;
                }
            }

            public override Dictionary<CellKey, Aggregate> CellRunningValues
            {
                get
                {
                    return this.cellRunningValues;
                }
            }

            public override Dictionary<CellAggregateKey, Aggregate> ScopeCellRunningValues
            {
                get
                {
                    return this.scopeCellRunningValues;
                }
            }
        }

        /// <summary>
        /// Context for tablix regions, members and body cells. Member is set for member contexts;
        /// Column is set only for cells, pointing at the column leaf's context.
        /// </summary>
        private class TablixContext : ScopeContext, ITablixContext, ICoreContext, Eval.IContext
        {
            public readonly DataTree<Aggregate>.TablixMember Member;
            public readonly TablixContext Column;

            public TablixContext(
                DataTree<Aggregate>.DataRegion region,
                ScopeContext parent,
                ScopeContext previous = null,
                IExpressionContext expressionContext = null,
                HashSet<int> scopeRunningValues = null,
                HashSet<int> runningValues = null)
                : base(region.Scope, parent, new ContextRunningValueSet(scopeRunningValues), previous, expressionContext)
            {
                Region = region;

                // Only a first tablix region context seeds running values from its own aggregates.
                if (previous == null && runningValues != null)
                {
                    foreach (var i in runningValues)
                    {
                        var aggregate = ScopeContext.TryGetRunningValue(this.Scope, i);
                        if (aggregate.HasValue)
                        {
                            this.RunningValues.RunningValues.Add(i, aggregate.Value);
                        }
                    }
                }
            }

            public TablixContext(
                DataTree<Aggregate>.Scope scope,
                ScopeContext parent,
                ScopeContext previous = null)
                : base(scope, parent, new ContextRunningValueSet(), previous)
            {
            }

            public TablixContext(
                DataTree<Aggregate>.Scope scope,
                ScopeContext parent,
                ScopeContext previous,
                TablixContext column)
                : base(scope, parent, new ContextRunningValueSet(), previous)
            {
                this.Column = column;
            }

            /// <summary>
            /// For member instances: the member constructor first handles combining with Previous,
            /// then the first instance seeds from its header aggregates.
            /// </summary>
            public TablixContext(
                DataTree<Aggregate>.TablixMember member,
                ScopeContext parent,
                ScopeContext previous,
                int memberIndex,
                int level,
                HashSet<int> runningValuesIdxs)
                : this(member, parent, previous)
            {
                this.Member = member;
                this.groupIndex = memberIndex;
                this.Level = level;
                if (previous == null)
                {
                    foreach (var cellRunningValue in runningValuesIdxs)
                    {
                        var aggregate = TryGetRunningValue(this.Scope, cellRunningValue);
                        if (aggregate.HasValue)
                        {
                            this.RunningValues.RunningValues.Add(cellRunningValue, aggregate.Value);
                        }
                    }
                }
            }

            /// <summary>
            /// The base call tracks nothing; the store is replaced here, inheriting and combining
            /// with the previous sibling when there is one, else starting empty.
            /// </summary>
            public TablixContext(DataTree<Aggregate>.TablixMember member, ScopeContext parent, ScopeContext previous = null)
                : base(member.Header, parent, previous, null, null, false)
            {
                this.Member = member;

                if (previous != null)
                {
                    this.RunningValues = new ContextRunningValueSet(previous.RunningValues.ScopeRunningValues);
                    RunningValueCalculator.CombineRunningValues(this.Scope, previous.RunningValues, this.RunningValues);
                    return;
                }

                this.RunningValues = new ContextRunningValueSet();
            }

            /// <summary>
            /// Reads a body value across both axes. A distance of 0 uses the current row leaf or
            /// column leaf; otherwise it climbs that many non-collection members, picks the child
            /// at the given member id, and follows first children down to a leaf. An empty cell
            /// gives Null.
            /// </summary>
            public Variant GetCrossAggregate(
                int rowMemberId,
                int rowDistance,
                int colMemberId,
                int colDistance,
                int exprIndex)
            {
                var tablix = GetTablix(this);
                if (tablix == null)
                {
                    return Variant.Null;
                }

                TablixContext parentRowMember = (TablixContext)this.Parent;
                TablixContext rowMember = GetMember(rowDistance, this.Parent);
                if (rowMember == null)
                {
                    return Variant.Null;
                }

                TablixContext colMember = GetMember(colDistance, this.Column);
                if (colMember == null)
                {
                    return Variant.Null;
                }

                int indexRow = rowDistance == 0 ? parentRowMember.Member.Id : FindRowLeaf(rowMember.Member.Members[rowMemberId]).Id;
                int indexCol = colDistance == 0 ? this.Column.Member.Id : FindRowLeaf(colMember.Member.Members[colMemberId]).Id;

                var values = tablix.Body[indexRow].Cells[indexCol].Values;
                return values.Length == 0 ? Variant.Null : values[exprIndex].GetValue();
            }

            /// <summary>
            /// Follows first children until a member has none; used for both axes.
            /// </summary>
            private static DataTree<Aggregate>.TablixMember FindRowLeaf(DataTree<Aggregate>.TablixMember member)
            {
                while (member.Members.Count > 0)
                {
                    member = member.Members[0];
                }

                return member;
            }

            /// <summary>
            /// Lists non-collection member contexts from the given one upward and skips distance of
            /// them; 0 gives the nearest.
            /// </summary>
            private static TablixContext GetMember(int distance, ScopeContext member)
            {
                var parents = EnumerableHelpers.Iterate(member, m => m.Parent).OfType<TablixContext>().Where(x => !x.Member.IsCollection);
                return parents.Skip(distance).FirstOrDefault();
            }
        }

        /// <summary>
        /// Run-time tablix member: its context, evaluated header, definition index and aggregate
        /// id, with lazily built, memoized children.
        /// </summary>
        private class MemberNode
        {
            public readonly TablixContext Context;
            public readonly MembersDelegate MakeMembers;
            public readonly DataTree<object>.Scope Header;
            public readonly bool IsCollection;
            public readonly int DefIndex;
            public readonly int AggregateId;
            public readonly LeafIdentity.MemberIdResolver<MemberNode> idFn2;

            private int id = -1;

            public static MemberNode Create(
                TablixContext context,
                DataTree<object>.Scope header,
                bool isCollection,
                int defIndex,
                int aggregateId,
                LeafIdentity.MemberIdResolver<MemberNode> idFn,
                MembersDelegate makeMembers)
            {
                return new MemberNode(context, header, isCollection, defIndex, aggregateId, idFn, MemoizeMembers(makeMembers));
            }

            private MemberNode(
                TablixContext context,
                DataTree<object>.Scope header,
                bool isCollection,
                int defIndex,
                int aggregateId,
                LeafIdentity.MemberIdResolver<MemberNode> idFn,
                MembersDelegate makeMembers)
            {
                Context = context;
                Header = header;
                DefIndex = defIndex;
                IsCollection = isCollection;
                AggregateId = aggregateId;
                idFn2 = idFn;
                MakeMembers = makeMembers;
            }

            /// <summary>
            /// Only non-collection nodes whose definition is a leaf count as leaves.
            /// </summary>
            public bool IsLeaf => !IsCollection && DefIndex >= 0;

            /// <summary>
            /// Non-leaves report -1; a leaf resolves its id on first read and caches it once it is
            /// non-negative.
            /// </summary>
            public int Id
            {
                get
                {
                    if (!IsLeaf)
                    {
                        return -1;
                    }

                    if (id < 0)
                    {
                        id = idFn2(this);
                    }

                    return id;
                }
            }

            public IEnumerable<MemberNode> Members => MakeMembers();

            /// <summary>
            /// The id is read now, while children are made only when first requested.
            /// </summary>
            public DataTree<object>.TablixMember MakeMember()
            {
                return new DataTree<object>.TablixMember(Header, IsCollection, Id, CreateMembers);
            }

            private IReadOnlyList<DataTree<object>.TablixMember> CreateMembers()
            {
                return Members.Select(member => member.MakeMember()).Memoize();
            }
        }

        /// <summary>
        /// Builds the output region for one region context.
        /// </summary>
        private delegate DataTree<object>.DataRegion RegionDelegate(ScopeContext ctx);

        /// <summary>
        /// Builds the output scope for one context.
        /// </summary>
        private delegate DataTree<object>.Scope ScopeDelegate(ScopeContext ctx);

        /// <summary>
        /// Produces a member node's children on demand.
        /// </summary>
        private delegate IEnumerable<MemberNode> MembersDelegate();

        /// <summary>
        /// Builds a member node for a context, given the leaf id resolver of its axis.
        /// </summary>
        private delegate MemberNode MemberFnDelegate(TablixContext ctx, LeafIdentity.MemberIdResolver<MemberNode> idFn);

        /// <summary>
        /// Assigns a definition index to a member definition.
        /// </summary>
        private delegate int IndexDelegate(TablixMember member);
    }
}
