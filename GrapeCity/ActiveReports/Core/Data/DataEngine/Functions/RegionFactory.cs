/*
 * Converts a tree of record nodes into a matching tree whose scopes hold computed aggregate
 * values, and also passes report and simple-region building to RegionBuilder. At build time the
 * definition tree is walked once, and every report, data set, list, tablix, subreport and tablix
 * member is turned into a converter delegate with its aggregates already compiled. At run time
 * those delegates are applied to the records tree, where each scope's records feed its compiled
 * aggregates and nested regions are matched to their converters by position. For tablixes, member
 * trees are wrapped in MemberNode objects, and leaf indices assigned at build time pick the
 * converter used for each body cell.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.Enterprise.Data.DataEngine;
using GrapeCity.Enterprise.Data.DataEngine.Aggregates;
using GrapeCity.Enterprise.Data.DataEngine.DataProcessing.RecordsTree;
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation.Eval;
using GrapeCity.Enterprise.Data.DataEngine.Extensions;
using GrapeCity.Enterprise.Data.Expressions.Tools;
using Def = GrapeCity.Enterprise.Data.DataEngine.Definitions;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    /// <summary>
    /// Represents a service that builds instances of <see cref="DataTree{T}"/> with aggregates based on a records tree.
    /// </summary>
    internal static class RegionFactory
    {
        /// <summary>
        /// Builds a data tree from the data of one or more data sets.
        /// </summary>
        /// <param name="makeContext">Factory of the context in which all values will be evaluated</param>
        /// <param name="query">A definition of report along with all referenced element definitions that will be processed to <see cref="DataTree{T}"/> instance</param>
        /// <param name="reportCtx">A report context over records sets</param>
        /// <param name="reportContext">A static report context</param>
        /// <returns>Instance of data tree</returns>
        public static DataTree<Aggregate>.DataRegion FromRecordsSets(ReportContextFn makeContext, Def.Report query, ReportContext reportCtx, QueryContext.EmptyScopeNode reportContext)
        {
            // The report region function is built first and then invoked at once, with
            // makeFieldsFn supplying the aggregate compiler for each data set's content.
            var reportFn = RegionBuilder<Aggregate>.MakeReportRegionFn(makeContext, query, makeFieldsFn);
            return reportFn.Invoke(reportCtx, reportContext);
        }

        private static Func<QueryContext, Aggregate[]> makeFieldsFn(Def.DataSet dataSet, Def.Content content)
        {
            // The fields are compiled against the given data set's compile context, so their
            // expressions resolve against that data set.
            return AggregateBuilder.MakeFn(CompileContextFactory.MakeCompileContext(dataSet), content.Fields);
        }

        /// <summary>
        /// Creates a function that converts a <see cref="Def.DataSet"/> to a <see cref="DataTree{Aggregate}.DataRegion"/>
        /// </summary>
        /// <param name="dataSet">A <see cref="Def.DataSet"/> instance to convert</param>
        /// <param name="def">A <see cref="Def.Region"/> instance to convert</param>
        /// <returns>A function that takes a source data set and converts it to <see cref="DataTree{Aggregate}"/> representation</returns>
        public static RegionBuilder<Aggregate>.RegionFn MakeSimpleRegionFn(Def.DataSet dataSet, Def.Region def)
        {
            // The builder gets no context factory, makeFieldsFn as its field compiler, and a
            // function that always returns 1.
            var reportFn =
                new RegionBuilder<Aggregate>(null, makeFieldsFn, () => 1);

            return reportFn.BuildSimpleRegionFn(dataSet, def);
        }

        /// <summary>
        /// Builds a data tree based on the specified record tree.
        /// </summary>
        /// <param name="query">A definition of report along with all referenced element definitions that will be processed to <see cref="DataTree{T}"/> instance</param>
        /// <param name="recordsTree">Source records tree</param>
        /// <param name="makeContext">Context in which all values will be evaluated</param>
        /// <returns>Instance of data tree</returns>
        public static DataTree<Aggregate>.DataRegion FromRecordsTree(Def.Report query, DataTree<RecordNode>.DataRegion recordsTree, ReportContextFn makeContext)
        {
            // Each call creates a new report context with an empty parameter array, so parameter
            // values are not available to the expressions evaluated here.
            var reportCtx = makeContext(query, Array.Empty<DataParameter>());
            return makeReportRegionFn(query, reportCtx).Invoke(recordsTree);
        }

        private static Func<DataTree<RecordNode>.DataRegion, DataTree<Aggregate>.DataRegion> MakeRegionFn(Def.Region defRegion, CompileContext compileCtx, ReportContext reportCtx)
        {
            // Dispatch depends on the runtime type of the definition; any other region type fails
            // when the parent scope is compiled, not when records are converted.
            switch (defRegion)
            {
                case Def.Report report:
                    return makeReportRegionFn(report, reportCtx);
                case Def.DataSet dataSet:
                    return makeDataSetRegionFn(dataSet, reportCtx);
                case Def.List list:
                    return makeListRegionFn(list, compileCtx, reportCtx);
                case Def.Tablix tablix:
                    return makeTablixRegionFn(tablix, compileCtx, reportCtx);
                case Def.Subreport subreport:
                    return makeSubreportRegionFn(subreport, compileCtx, reportCtx);
                default:
                    throw new ArgumentOutOfRangeException(nameof(defRegion),
                        "Unsupported region type: " + defRegion.GetType().Name);
            }
        }

        private static Func<DataTree<RecordNode>.DataRegion, DataTree<Aggregate>.DataRegion> makeSubreportRegionFn(Def.Subreport defSubreport, CompileContext compileCtx, ReportContext reportCtx)
        {
            // Both converters are built once up front, so every records tree this delegate
            // converts reuses the same compiled aggregates.
            var scopeFn = makeScopeFn(compileCtx, defSubreport.Content, reportCtx);
            var reportFn = makeReportRegionFn(defSubreport.Report, reportCtx);

            return recordsTree =>
            {
                // The records tree must be a List; any other region type throws
                // InvalidCastException here.
                var list = (DataTree<RecordNode>.List)recordsTree;
                var scope = scopeFn(recordsTree.Scope);
                var reportScopes = default(DataTree<Aggregate>.Scope[]);
                // Only the first group is used as the embedded report's root scope. Any further
                // groups are ignored, and with no groups the result's groups are null rather than
                // an empty array.
                var recordScope = list.Groups.FirstOrDefault();
                if (recordScope != null)
                {
                    // The group is wrapped as a nameless, group-less List so the report converter
                    // can treat it as a top-level records tree.
                    var report = reportFn(new DataTree<RecordNode>.List(recordScope, (DataTree<RecordNode>.Scope[])null, (string)null));
                    reportScopes = new[] { report.Scope };
                }

                return new DataTree<Aggregate>.List(scope, reportScopes, recordsTree.Name);
            };
        }

        private static Func<DataTree<RecordNode>.TablixMember, LeafIdentity.MemberIdResolver<MemberNode>, MemberNode> makeTablixMemberFn(CompileContext compileCtx, Def.TablixMember defMember, ReportContext reportCtx, Func<Def.TablixMember, int> defIndexFn)
        {
            // A member with a group definition becomes a collection node that holds one instance
            // per group value, and a member without one maps to a single instance.
            return defMember.Group == null
                ? makeMemberInstanceFn(defMember, compileCtx, reportCtx, defIndexFn)
                : makeGroupTablixMemberFn(defMember, compileCtx, reportCtx, defIndexFn);
        }

        private static Func<DataTree<RecordNode>.TablixMember, LeafIdentity.MemberIdResolver<MemberNode>, MemberNode> makeMemberInstanceFn(Def.TablixMember defMember, CompileContext compileCtx, ReportContext reportCtx, Func<Def.TablixMember, int> defIndexFn)
        {
            var scopeFn = makeScopeFn(compileCtx, defMember.Header, reportCtx);
            // The leaf index is taken here, before the children are compiled, so the counter from
            // makeTablixRegionFn numbers leaves in depth-first order.
            var defIndex = defIndexFn(defMember);
            var convertMembersFns = ArrayConverter.ConvertArray(defMember.Members, compileCtx, (m, ctx2) => makeTablixMemberFn(ctx2, m, reportCtx, defIndexFn));

            // Child nodes are produced lazily. Zip pairs child converters with native children by
            // position and stops at the shorter sequence.
            return (nativeMember, idfn) =>
                new MemberNode(scopeFn(nativeMember.Header), false, defIndex, nativeMember.Id,
                    () => convertMembersFns.Zip(nativeMember.Members, (convert, m) => convert(m, idfn)).ToArray());
        }

        private static Func<DataTree<RecordNode>.TablixMember, LeafIdentity.MemberIdResolver<MemberNode>, MemberNode> makeGroupTablixMemberFn(
            Def.TablixMember defMember, CompileContext compileCtx, ReportContext reportCtx, Func<Def.TablixMember, int> defIndexFn)
        {
            // All group instances share this single instance converter, so they share one leaf
            // index and one set of compiled header aggregates.
            var convertChildFn = makeMemberInstanceFn(defMember, compileCtx, reportCtx, defIndexFn);

            // A collection node has no header scope and uses -1 for both indices, so IsLeaf is
            // false and it never becomes a row or column leaf itself.
            return (txMember, idfn) =>
                new MemberNode(null, true, -1, -1,
                    () => txMember.Members.Select(m => convertChildFn(m, idfn)).ToArray());
        }

        private static Func<DataTree<RecordNode>.DataRegion, DataTree<Aggregate>.DataRegion> makeListRegionFn(Def.List defList, CompileContext compileCtx, ReportContext reportCtx)
        {
            var scopeFn = makeScopeFn(compileCtx, defList.Content, reportCtx);
            var groupFn = makeScopeFn(compileCtx, defList.GroupContent, reportCtx);

            return recordsTree =>
            {
                // The records tree must be a List; each of its groups is converted with the
                // group-content scope, and the list's own scope with the content scope.
                var list = (DataTree<RecordNode>.List)recordsTree;
                var scope = scopeFn(recordsTree.Scope);
                Func<DataTree<RecordNode>.Scope, DataTree<Aggregate>.Scope> innerScopeMap =
                    gscope => groupFn(gscope);

                return new DataTree<Aggregate>.List(
                    scope,
                    list.Groups.Select(innerScopeMap).ToArray(),
                    recordsTree.Name);
            };
        }

        private static Func<DataTree<RecordNode>.DataRegion, DataTree<Aggregate>.DataRegion> makeDataSetRegionFn(Def.DataSet defDataSet, ReportContext reportCtx)
        {
            // Data set fields are compiled in that data set's own compile context, not in the
            // caller's.
            var scopeFn = makeScopeFn(CompileContextFactory.MakeCompileContext(defDataSet), defDataSet.Content, reportCtx);

            return recordsTree =>
                new DataTree<Aggregate>.List(
                    scopeFn(recordsTree.Scope),
                    new DataTree<Aggregate>.Scope[0],
                    recordsTree.Name);
        }

        private static Func<DataTree<RecordNode>.DataRegion, DataTree<Aggregate>.DataRegion> makeReportRegionFn(Def.Report defReport, ReportContext reportCtx)
        {
            // Report-level fields are compiled in a context built from a null data set.
            var scopeFn = makeScopeFn(CompileContextFactory.MakeCompileContext(null), defReport.Content, reportCtx);

            return recordsTree => new DataTree<Aggregate>.List(
                scopeFn(recordsTree.Scope),
                new DataTree<Aggregate>.Scope[0],
                recordsTree.Name);
        }

        /// <summary>
        /// Both the field aggregates and the nested region converters are compiled once, when the
        /// scope function is created.
        /// </summary>
        private static Func<DataTree<RecordNode>.Scope, DataTree<Aggregate>.Scope> makeScopeFn(CompileContext compileCtx, Def.Content defScope, ReportContext reportCtx)
        {
            var aggregatesFn = AggregateBuilder.MakeFn(compileCtx, defScope.Fields);
            var makeRegionFns = ArrayConverter.ConvertArray(defScope.Regions, compileCtx, (r, c) => MakeRegionFn(r, c, reportCtx));

            return scope =>
            {
                // Each call creates a new root context from the report's data sets and expression
                // context, so scopes share no evaluation state.
                var context = new QueryContext.EmptyScopeNode(reportCtx.DataSets, null, reportCtx.ExpressionContext, null);
                // Every record in the scope becomes its own forkable child context, and the
                // compiled aggregates evaluate over that sequence of contexts.
                var fields = aggregatesFn(new QueryContext.ChildContext(context, null, scope.Values.Select(v => new QueryContext.ForkableContext((QueryContext.EmptyScopeNode)null, (QueryContext)null, v.Record))));
                // Nested record regions are paired with the compiled region converters by
                // position, so their order must match the order of the definition's regions.
                var regions = ArrayConverter.ZipToArray(scope.Regions, makeRegionFns, (r, fn) => fn(r));

                return new DataTree<Aggregate>.Scope(fields, regions, scope.Id);
            };
        }

        private static Func<DataTree<RecordNode>.DataRegion, DataTree<Aggregate>.DataRegion> makeTablixRegionFn(Def.Tablix defTablix, CompileContext compileCtx, ReportContext reportCtx)
        {
            // Each call returns its own counter. Members whose definition is a leaf get 0, 1, 2
            // and so on in call order, and all others get -1; for example A(leaf), B(non-leaf),
            // C(leaf) get 0, -1, 1.
            Func<Def.TablixMember, int> makeIdx()
            {
                var idx = 0;
                return m => !m.IsLeaf() ? -1 : idx++;
            }

            // Columns and rows count separately, so their leaf indices select the second and first
            // dimensions of bodyFns.
            var defColumnIndex = makeIdx();
            var defRowIndex = makeIdx();
            var scopeFn = makeScopeFn(compileCtx, defTablix.Content, reportCtx);
            var columnFns = makeTablixMemberFns(compileCtx, defTablix.ColumnMembers, reportCtx, defColumnIndex);
            var rowFns = makeTablixMemberFns(compileCtx, defTablix.RowMembers, reportCtx, defRowIndex);
            // Body cell converters are indexed by row definition index, then by column definition
            // index.
            var bodyFns = defTablix.Body.Select(r => r.Cells.Select(c => makeScopeFn(compileCtx, c, reportCtx)).ToArray()).ToArray();

            return recordsTree =>
            {
                var tablix = (DataTree<RecordNode>.Tablix)recordsTree;
                var scope = scopeFn(recordsTree.Scope);
                // The member arrays start as null but are captured by the lazy leaf lookups below.
                // Those read them only when first evaluated, which is after the assignments that
                // follow.
                var columnMembers = default(MemberNode[]);
                var rowMembers = default(MemberNode[]);
                Lazy<IEnumerable<MemberNode>> getColumnLeafs = LeafIdentity.GetLeafsFn<MemberNode>(() => columnMembers, m => m.IsLeaf, m => m.Members, false);
                Lazy<IEnumerable<MemberNode>> getRowLeafs = LeafIdentity.GetLeafsFn<MemberNode>(() => rowMembers, m => m.IsLeaf, m => m.Members, true);
                // The id resolvers must exist before the members are converted, because every
                // member converter receives one and passes it down to its children.
                LeafIdentity.MemberIdResolver<MemberNode> columnIdFn = LeafIdentity.MakeIdFn(getColumnLeafs);
                LeafIdentity.MemberIdResolver<MemberNode> rowIdFn = LeafIdentity.MakeIdFn(getRowLeafs);

                columnMembers = columnFns.ZipEx(tablix.ColumnMembers, (fn, m) => fn(m, columnIdFn)).ToArray();
                rowMembers = rowFns.ZipEx(tablix.RowMembers, (fn, m) => fn(m, rowIdFn)).ToArray();

                // Rows are produced by a delegate, so cell aggregates are computed only when the
                // consumer asks for rows. Column leaves are listed once per call and shared by
                // every row.
                IEnumerable<DataTree<Aggregate>.TablixRow> rows()
                {
                    var columnLeafs = getColumnLeafs.Value.ToList();

                    return from a in getRowLeafs.Value.ToList()
                           select makeTablixRow(tablix, id: a, columnLeafs, bodyFns);
                }

                // Each MemberNode is exposed as a DataTree TablixMember, with its children built
                // lazily.
                return new DataTree<Aggregate>.Tablix(
                    scope,
                    Array.ConvertAll(columnMembers, a => a.Member),
                    Array.ConvertAll(rowMembers, a => a.Member),
                    rows,
                    recordsTree.Name);
            };
        }

        private static Func<DataTree<RecordNode>.TablixMember, LeafIdentity.MemberIdResolver<MemberNode>, MemberNode>[] makeTablixMemberFns(
            CompileContext compileCtx, Def.TablixMember[] defMembers, ReportContext reportCtx, Func<Def.TablixMember, int> defIndexFn)
        {
            // Row and column members share one converter shape, and the index counter passed in
            // decides which body dimension their leaf indices address.
            return defMembers.Select(m => makeTablixMemberFn(compileCtx, m, reportCtx, defIndexFn)).ToArray();
        }

        private static DataTree<Aggregate>.TablixRow makeTablixRow(DataTree<RecordNode>.Tablix tablix, MemberNode id, List<MemberNode> columnLeafs, Func<DataTree<RecordNode>.Scope, DataTree<Aggregate>.Scope>[][] bodyFns)
        {
            // AggregateId picks the runtime body row and DefIndex picks the compiled converter.
            // For example, a row leaf with AggregateId 3 and DefIndex 1 reads tablix.Body[3] and
            // uses bodyFns[1].
            var defRow = tablix.Body[id.AggregateId];
            // There is one cell for each column leaf, in leaf order, so every row has the same
            // width as the column leaf list.
            DataTree<Aggregate>.Scope[] cells = new DataTree<Aggregate>.Scope[columnLeafs.Count];

            for (int i = 0; i < cells.Length; i++)
            {
                var defColumn = columnLeafs[i];
                // The column leaf's AggregateId selects the record cell within the row, and its
                // DefIndex selects the converter. For example, a leaf with ids 5 and 0 converts
                // Cells[5] with bodyFns[row][0].
                var nodeScope = defRow.Cells[defColumn.AggregateId];
                var convert = bodyFns[id.DefIndex][defColumn.DefIndex];
                cells[i] = convert(nodeScope);
            }

            return new DataTree<Aggregate>.TablixRow(cells);
        }

        /// <summary>
        /// Wraps a tablix member together with the two indices needed to find body cells: DefIndex
        /// for compiled converters and AggregateId for runtime records.
        /// </summary>
        private class MemberNode
        {
            private readonly DataTree<Aggregate>.Scope scope;
            private readonly bool isScope;
            public readonly int DefIndex;
            public readonly int AggregateId;
            /// <summary>
            /// This factory runs again on every read of Members, so each enumeration builds new
            /// child nodes.
            /// </summary>
            private readonly Func<IEnumerable<MemberNode>> makeMembers;

            public MemberNode(DataTree<Aggregate>.Scope header, bool isCollection, int defIndex, int aggregateId, Func<IEnumerable<MemberNode>> makeMembers)
            {
                this.makeMembers = makeMembers;
                this.DefIndex = defIndex;
                this.AggregateId = aggregateId;
                this.scope = header;
                this.isScope = isCollection;
            }

            public IEnumerable<MemberNode> Members => this.makeMembers();

            /// <summary>
            /// Only single-instance members with an assigned leaf index count as leaves; collection
            /// nodes and non-leaf definitions, whose DefIndex is -1, do not.
            /// </summary>
            public bool IsLeaf => !this.isScope && this.DefIndex >= 0;

            /// <summary>
            /// Every access builds a new TablixMember, while its child list is memoized after the
            /// first enumeration.
            /// </summary>
            public DataTree<Aggregate>.TablixMember Member => new DataTree<Aggregate>.TablixMember(
                this.scope, this.isScope, this.AggregateId,
                () => this.Members.Select(a => a.Member).Memoize());
        }
    }
}
