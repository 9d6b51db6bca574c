/*
 * Builds a report's region data tree from its definition and prunes that tree with slicer filters.
 * ApplySlicers turns slicer states into a SlicerNode tree and calls Filter. Filter handles list
 * and tablix data and recurses into nested regions through FilterScope, matching each data region
 * to its definition region by name. Filters are functions over RecordNode arrays, composed from
 * parent to child so that a nested region sees its ancestors' filters plus its own; a null filter
 * means no filtering. Tablix filtering drops members, body rows and cells whose rows are all
 * removed, then renumbers the surviving leaves.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.Enterprise.Data.DataEngine;
using GrapeCity.Enterprise.Data.DataEngine.DataProcessing.RecordsTree;
using GrapeCity.Enterprise.Data.DataEngine.Definitions;
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation;
using GrapeCity.Enterprise.Data.Expressions;
using static GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation.Eval;
using Definitions = GrapeCity.Enterprise.Data.DataEngine.Definitions;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    /// <summary>
    /// Builds the report region data and applies slicer filters to data regions.
    /// </summary>
    internal static class RegionDataBuilder
    {
        /// <summary>
        /// Creates a query context with no parameters, gets a region-building function for the
        /// report from RegionBuilder, and applies it at once to that context and a null second
        /// argument.
        /// </summary>
        internal static DataTree<RecordNode>.DataRegion BuildReportRegion(
            Report report,
            ReportContextFn reportContextFn)
        {
            if (report == null)
            {
                throw new ArgumentNullException(nameof(report));
            }

            // The context is built with an empty parameter array, so no data parameters reach the
            // region builder here.
            var context = reportContextFn(report, Array.Empty<DataParameter>());

            // The selector lambda ignores both of its arguments and always returns
            // SelectScopeRecords, so every scope's records come from the context alone.
            return RegionBuilder<RecordNode>.MakeReportRegionFn(
                    reportContextFn,
                    report,
                    (_, _) => SelectScopeRecords)
                (context, null);
        }

        /// <summary>
        /// Maps a query context to the records of its scope: none for an empty scope node, one node
        /// per child scope, or a single node for a forkable context.
        /// </summary>
        private static RecordNode[] SelectScopeRecords(QueryContext context)
        {
            switch (context)
            {
                case QueryContext.EmptyScopeNode _:
                    return Array.Empty<RecordNode>();
                case QueryContext.ChildContext child:
                    return child.Scopes.Select(x => new RecordNode(x.ScopeId, x.Record)).ToArray();
                case QueryContext.ForkableContext fork:
                    return new[] { new RecordNode(fork.ScopeId, fork.Record) };
                // Any other context kind is not supported and throws.
                default:
                    throw new InvalidOperationException();
            }
        }

        /// <summary>
        /// Starts the recursion with the slicer tree built from the states and no parent filter;
        /// when neither exists, Filter returns the data unchanged.
        /// </summary>
        internal static DataTree<RecordNode>.DataRegion ApplySlicers(
            this DataTree<RecordNode>.DataRegion originalData,
            Region query,
            SlicerState[] slicerStates)
        {
            return originalData.Filter(query, SlicerNode.Build(slicerStates), null);
        }

        private static DataTree<RecordNode>.DataRegion Filter(
            this DataTree<RecordNode>.DataRegion originalData,
            Region query,
            SlicerNode slicersNode,
            Func<RecordNode[], RecordNode[]> parentFilter)
        {
            if (slicersNode == null && parentFilter == null)
            {
                return originalData;
            }

            // The local filter comes from this node's slicers and is null when the node has none.
            var filterFn = GetFilterFn(slicersNode);

            // A subreport is replaced by its inner report, so later name matching and type checks
            // use the report definition.
            if (query is Subreport subreport)
            {
                query = subreport.Report;
            }

            // we've already applied filters of parents for scope and list
            if (query is not Definitions.DataSet && query is not Definitions.Report)
            {
                // Parent rows are filtered first and the local slicers run on what is left: if the
                // parent keeps records 1, 2 and 3 and the local slicers keep 2, 3 and 4, the
                // result is 2 and 3. At a dataset or report the parent filter is not composed in,
                // so only that region's own slicers apply.
                filterFn = parentFilter.ComposeWith(filterFn);
            }

            if (originalData is DataTree<RecordNode>.List list)
            {
                var scopeParentFilter = filterFn;

                if (filterFn != null)
                {
                    // FilterBy runs the filter once on the list's scope rows, or on all group rows
                    // when the scope has none, and keeps only the record indices that survive. If
                    // scope rows with indices 0 to 4 pass only 1 and 3, the list's scope and
                    // groups later keep only records with index 1 or 3.
                    if (list.Scope.Values.Length > 0)
                    {
                        scopeParentFilter = filterFn.FilterBy(list.Scope.Values);
                    }
                    else if (list.Groups.Count > 0)
                    {
                        scopeParentFilter = filterFn.FilterBy(list.Groups
                            .SelectMany(s => s.Values).ToArray());
                    }
                }

                // filter the scope
                var scope = FilterScope(list.Scope, slicersNode, scopeParentFilter, query);

                // filter the groups
                var groups = FilterGroups(list.Groups, slicersNode, scopeParentFilter, query);

                // The rebuilt list keeps its original name; only its scope and groups are replaced
                // by filtered copies.
                return new DataTree<RecordNode>.List(scope, (DataTree<RecordNode>.Scope[])groups, list.Name);
            }
            else if (originalData is DataTree<RecordNode>.Tablix tablix)
            {
                // A tablix is handled separately because its body cells must stay aligned with the
                // surviving row and column members.
                return FilterTablix(tablix, query, slicersNode, filterFn);
            }

            // Only list and tablix data regions are supported here.
            throw new ArgumentOutOfRangeException(
                nameof(originalData), $"Unsupported data region type: {originalData.GetType()}");
        }

        /// <summary>
        /// Composes two filter functions with null handling.
        /// </summary>
        /// <typeparam name="T">The type of data rows.</typeparam>
        /// <param name="filter1">The first filter function.</param>
        /// <param name="filter2">The second filter function.</param>
        /// <returns>A composed filter function that applies filter1 then filter2, or the non-null filter if one is null, or null if both are null.</returns>
        private static Func<T[], T[]> ComposeWith<T>(
            this Func<T[], T[]> filter1,
            Func<T[], T[]> filter2)
        {
            if (filter1 != null && filter2 != null)
            {
                return rows => filter2(filter1(rows));
            }
            return filter1 ?? filter2;
        }

        /// <summary>
        /// Applies a filter function to rows, returning the original array if filter is null.
        /// </summary>
        /// <typeparam name="T">The type of data rows.</typeparam>
        /// <param name="filter">The filter function to apply, or null for no filtering.</param>
        /// <param name="rows">The rows to filter.</param>
        /// <returns>The filtered rows, or the original rows if filter is null.</returns>
        private static T[] FilterRows<T>(this Func<T[], T[]> filter, T[] rows)
        {
            return filter != null ? filter(rows) : rows;
        }

        /// <summary>
        /// Filters a scope's rows and recurses into each nested region. The definition region is
        /// found by name among the query's content regions, with subreports unwrapped, and First
        /// throws when no name matches. Slicers for a nested region are the child node keyed by
        /// that region's scope Id.
        /// </summary>
        private static DataTree<RecordNode>.Scope FilterScope(
            DataTree<RecordNode>.Scope scope,
            SlicerNode slicersNode,
            Func<RecordNode[], RecordNode[]> scopeFilter,
            Region query)
        {
            var regions = scope.Regions.Select(x =>
            {
                var defRegion = query.Content.Regions.Select(UnwrapSubreport).First(r => r.Name == x.Name);
                return x.Filter(defRegion, slicersNode?.FindChildren(x.Scope.Id), scopeFilter);
            }).ToArray();

            // The new scope keeps the original Id but holds only the filtered rows and the
            // filtered nested regions.
            return new DataTree<RecordNode>.Scope(
                scopeFilter.FilterRows(scope.Values),
                regions,
                scope.Id);
        }

        /// <summary>
        /// Filters each group's rows with the parent filter and then the group's own slicers,
        /// recurses into its nested regions, and removes groups that lose all their rows.
        /// </summary>
        private static IReadOnlyList<DataTree<RecordNode>.Scope> FilterGroups(
            IReadOnlyList<DataTree<RecordNode>.Scope> groups,
            SlicerNode slicersNode,
            Func<RecordNode[], RecordNode[]> scopeFilterFn,
            Region query)
        {
            // Extract definition regions from the query (List or Report only)
            Func<Region, Region> unwrapSubreport =
                r => r is Subreport subreport ? subreport.Report : r;
            // Only list and report definitions supply group content; for any other query type the
            // groups are returned unchanged.
            Region[] defRegions = query switch
            {
                List list => list.GroupContent.Regions.Select(unwrapSubreport).ToArray(),
                Report report => report.Content.Regions.Select(unwrapSubreport).ToArray(),
                _ => null
            };
            if (defRegions == null) return groups;

            return groups
                .Select(group =>
                {
                    // Slicers for a group are the child node keyed by the group's Id.
                    var groupSlicersNode = slicersNode?.FindChildren(group.Id);
                    var groupData = scopeFilterFn.FilterRows(group.Values);
                    var groupSlicersFilterFn = GetFilterFn(groupSlicersNode);
                    // The group's slicer filter is evaluated once on the rows left after the
                    // parent filter and then matches by record index; with no rows left, the
                    // filter is used as is.
                    var groupDataFilterFn = groupData.Length > 0
                        ? groupSlicersFilterFn.FilterBy(groupData)
                        : groupSlicersFilterFn;

                    var groupSlicersApplied = groupDataFilterFn.FilterRows(groupData);

                    // A group that had rows and lost them all is dropped; a group that started
                    // with no rows is kept.
                    if (groupSlicersApplied.Length == 0 && group.Values.Length > 0)
                    {
                        return null;
                    }

                    // Nested regions in the group see the parent filter first, then the group's
                    // frozen slicer filter.
                    var groupFilter = scopeFilterFn.ComposeWith(groupDataFilterFn);

                    var groupRegions = group.Regions
                        .Select(x =>
                        {
                            // First throws when a nested data region has no definition region with
                            // the same name.
                            var defRegion = defRegions.First(r => r.Name == x.Name);
                            return x.Filter(defRegion, groupSlicersNode?.FindChildren(x.Scope.Id), groupFilter);
                        }).ToArray();

                    return new DataTree<RecordNode>.Scope(
                        groupSlicersApplied,
                        groupRegions, group.Id);
                })
                .Where(x => x != null)
                .ToArray();
        }

        /// <summary>
        /// Returns the inner report for a subreport and any other region as it is.
        /// </summary>
        private static Region UnwrapSubreport(Region region)
        {
            return region is Subreport subreport ? subreport.Report : region;
        }

        /// <summary>
        /// Turns a filter into an index lookup: the filter runs once on rowsToKeep, and the
        /// returned function keeps any record whose Record.Index matches a survivor, whatever array
        /// it is later given. A null filter stays null.
        /// </summary>
        private static Func<RecordNode[], RecordNode[]> FilterBy(
            this Func<RecordNode[], RecordNode[]> filterFn,
            RecordNode[] rowsToKeep)
        {
            if (filterFn == null) return null;

            // The set holds record indices, so survivors are matched by index and not by node
            // identity.
            var survivors = new HashSet<int>(filterFn(rowsToKeep).Select((x) => x.Record.Index));

            return (records) => records.Where(x => survivors.Contains(x.Record.Index)).ToArray();
        }

        /// <summary>
        /// Creates a filter function from the slicers of the specified node.
        /// </summary>
        /// <param name="slicersNode">Node that holds the slicers.</param>
        /// <returns>Gets filter function from the slicers, or null if there are none.</returns>
        private static Func<RecordNode[], RecordNode[]> GetFilterFn(SlicerNode slicersNode)
        {
            // A missing node or one with no slicers gives a null filter, which callers treat as
            // keeping every row.
            if (slicersNode == null || slicersNode.Slicers.Count == 0)
            {
                return null;
            }

            var slicers = slicersNode.Slicers;

            // Use a simple array with one element as a cache
            // instead of a dictionary to minimize allocations.
            var cachedFilter = new FilterFunc<RecordNode>[1]; // Simple 0 or 1 value cache.

            // The slicer expressions are compiled lazily on the first call with at least one
            // record, using that record's field name index; the result is cached in the
            // one-element array and reused on later calls of this function.
            return records =>
            {
                var filter = cachedFilter[0];
                if (filter != null)
                    return filter(records).ToArray();

                // An empty input is returned as it is and nothing is compiled, so the cache stays
                // empty until rows arrive.
                if (records.Length > 0)
                {
                    var compiledFn = slicers
                        .Select(x => x.Expression)
                        .ToArray()
                        .Compile(records[0].Record.FieldNameIndex);
                    // FilterBuilder.Make gets every slicer and a factory that ignores its argument
                    // and returns the single compiled evaluator.
                    cachedFilter[0] = filter = FilterBuilder.Make<RecordNode>(slicers.ToArray(),
                        _ => compiledFn);
                }
                else
                    return records;

                return filter(records).ToArray();
            };
        }

        /// <summary>
        /// Compiles info objects of an array.
        /// </summary>
        /// <param name="exprs">The info objects to compile.</param>
        /// <param name="fieldNameIndex">The field name index used for compiling.</param>
        /// <returns>An eval function array.</returns>
        private static FilterBuilder.EvalFn<RecordNode> Compile(this ExpressionInfo[] exprs, IDictionary<string, int> fieldNameIndex)
        {
            // Each expression is compiled once against the field name index; the returned function
            // evaluates all of them for a context and gives one value per expression, in the same
            // order.
            CompileContext cc = new CompileContext() { FieldNameIndex = fieldNameIndex };
            var fns = Array.ConvertAll(exprs, x => Eval.Compile(x, cc));

            // Each compiled expression receives the context as an IContext.
            return ctx => Array.ConvertAll(fns, x => x((IContext)ctx));
        }

        private static DataTree<RecordNode>.Tablix FilterTablix(
            DataTree<RecordNode>.Tablix tablix,
            Region query,
            SlicerNode slicersNode,
            Func<RecordNode[], RecordNode[]> filterFn)
        {
            // The tablix-level filter runs once on the tablix scope rows, or on the rows of every
            // body cell when the scope has none, and then matches by record index; no slicers
            // gives null.
            Func<RecordNode[], RecordNode[]> columnSlicersFilterFn
                = filterFn is null ? null
                    : tablix.Scope.Values.Length > 0 ? filterFn.FilterBy(tablix.Scope.Values)
                    : filterFn.FilterBy(tablix.Body.SelectMany(e => e.Cells).SelectMany(e => e.Values).ToArray());

            // The tablix's own scope and its nested regions are filtered with the tablix-level
            // filter.
            var tablixScope = FilterScope(tablix.Scope, slicersNode, columnSlicersFilterFn, query);

            // The cast throws when the query is not a tablix definition.
            var tablixDefinition = ((Definitions.Tablix)query);

            // Both hierarchies use the same tablix-level filter. Surviving column leaf Ids are
            // cell positions within a body row, and surviving row leaf Ids are body row positions.
            var (columns, survivingColumns, survivingColumnLeafs) = FilterTablixMembers(
                tablix.ColumnMembers, tablixDefinition.ColumnMembers, slicersNode, columnSlicersFilterFn, true);
            var (rows, survivingRows, survivingRowLeafs) = FilterTablixMembers(
                tablix.RowMembers, tablixDefinition.RowMembers, slicersNode, columnSlicersFilterFn, false);

            var body = new List<DataTree<RecordNode>.TablixRow>();
            for (var y = 0; y < tablix.Body.Count; y++)
            {
                // A body row is kept only when its position is a surviving row leaf Id, and a cell
                // only when its position is a surviving column leaf Id.
                if (survivingRows.Contains(y))
                {
                    var row = tablix.Body[y];
                    var cells = new List<DataTree<RecordNode>.Scope>();
                    for (var x = 0; x < row.Cells.Length; x++)
                    {
                        if (survivingColumns.Contains(x))
                        {
                            var cell = row.Cells[x];
                            // A missing leaf filter stays null, which ComposeWith treats as no
                            // filter.
                            survivingRowLeafs.TryGetValue(y, out var rowLeaf);
                            survivingColumnLeafs.TryGetValue(x, out var columnLeaf);
                            var cellSlicersNode = slicersNode?.FindChildren(cell.Id);
                            // The cell's own slicers run once on the cell's rows and then match by
                            // record index.
                            var cellFilter = GetFilterFn(cellSlicersNode).FilterBy(cell.Values);
                            // The cell's rows pass the tablix filter, then the row leaf filter,
                            // then the column leaf filter, then the cell's slicers.
                            var pageFilter = columnSlicersFilterFn.ComposeWith(rowLeaf).ComposeWith(columnLeaf).ComposeWith(cellFilter);
                            cells.Add(FilterScope(cell, cellSlicersNode, pageFilter, query));
                        }
                    }

                    body.Add(new DataTree<RecordNode>.TablixRow(cells.ToArray()));
                }
            }
            return new DataTree<RecordNode>.Tablix(tablixScope, columns, rows, body.ToArray(), tablix.Name);
        }

        /// <summary>
        /// Definitions are matched to data members by position, and a data member without a
        /// definition throws. Surviving leaf Ids and their filters are collected while members are
        /// filtered. Member Ids are then renumbered, but the returned Id set and filter map keep
        /// the original Ids, which FilterTablix uses as body positions.
        /// </summary>
        private static (DataTree<RecordNode>.TablixMember[] Members, HashSet<int> survivingLeafIndices, Dictionary<int, Func<RecordNode[], RecordNode[]>> leafFilters) FilterTablixMembers(
            DataTree<RecordNode>.TablixMember[] members,
            TablixMember[] memberDefinitions,
            SlicerNode slicersNode,
            Func<RecordNode[], RecordNode[]> scopeFilterFn,
            bool isColumnHierarchy)
        {
            var survivingLeafIndices = new HashSet<int>();
            var leafFilters = new Dictionary<int, Func<RecordNode[], RecordNode[]>>();
            var outMember = new List<DataTree<RecordNode>.TablixMember>();
            for (int i = 0; i < members.Length; ++i)
            {
                var member = members[i];
                if (memberDefinitions.Length <= i)
                {
                    throw new InvalidOperationException(
                        $"Member definition is missing for member with Id {member.Id} at index {i}.");
                }
                var memberDefinition = memberDefinitions[i];
                var filteredMember = FilterTablixMember(member, memberDefinition, slicersNode, scopeFilterFn, survivingLeafIndices, leafFilters, isColumnHierarchy);
                if (filteredMember != null)
                {
                    outMember.Add(filteredMember);
                }
            }

            // Surviving leaves are renumbered in ascending order: if leaves 0, 2 and 5 survive,
            // they become 0, 1 and 2 in the returned members.
            var orderedSurvivingLeafs = survivingLeafIndices.OrderBy(x => x).ToList();
            // map the surviving indexes to a contiguous set of indexes
            var indexMapping = new Dictionary<int, int>();
            for (int i = 0; i < orderedSurvivingLeafs.Count; ++i)
            {
                indexMapping[orderedSurvivingLeafs[i]] = i;
            }

            return (outMember.Select(x => RemapMember(x, indexMapping)).ToArray(), survivingLeafIndices, leafFilters);
        }

        /// <summary>
        /// Filters one hierarchy member and its children and returns null when the member should be
        /// dropped; surviving leaves record their Id and composed filter in the shared set and map.
        /// </summary>
        private static DataTree<RecordNode>.TablixMember FilterTablixMember(
            DataTree<RecordNode>.TablixMember member,
            TablixMember memberDefinition,
            SlicerNode slicersNode,
            Func<RecordNode[], RecordNode[]> scopeFilterFn,
            HashSet<int> survivingLeafIndices,
            Dictionary<int, Func<RecordNode[], RecordNode[]>> leafFilters,
            bool isColumnHierarchy)
        {
            // Extract header ID (may be null)
            var hasHeader = member.Header is { IsNull: false };
            // Without a header the Id is 0, and no slicer lookup is made for it.
            var headerId = hasHeader ? member.Header.Id : 0;

            // Determine ID for slicer matching (negate for group headers in column hierarchy)
            var slicerLookupId = (isColumnHierarchy && headerId > 0) ? -headerId : headerId;

            // Determine the appropriate slicers node for this member's filtering
            SlicerNode memberSlicerNode = null;
            // In a column hierarchy a positive header Id is negated for the lookup, so header Id 7
            // finds the slicers stored under -7.
            if (hasHeader && slicerLookupId != 0)
            {
                memberSlicerNode = slicersNode?.FindChildren(slicerLookupId);
            }

            // Build filters
            var memberSlicersFilterFn = GetFilterFn(memberSlicerNode);

            Func<RecordNode[], RecordNode[]> memberDataSetFilterFn = null;
            if (memberSlicersFilterFn != null)
            {
                // With header rows, the member's slicers run once on them and then match by index;
                // otherwise the filter is used as is.
                memberDataSetFilterFn = hasHeader && member.Header.Values.Length > 0
                    ? memberSlicersFilterFn.FilterBy(member.Header.Values)
                    : memberSlicersFilterFn;
            }

            // The member's rows pass the parent filter first and then the member's own slicers.
            var memberFilter = scopeFilterFn.ComposeWith(memberDataSetFilterFn);

            // Check survival (for headers with leaf rows)
            if (memberDataSetFilterFn != null &&
                member.Header != null &&
                memberFilter.FilterRows(member.Header.Values).Length == 0 &&
                member.Header.Values.Length > 0)
            {
                // A member is dropped here only when it has its own slicers, its header had rows,
                // and the composed filter removes all of them.
                return null;
            }

            // Filter header
            var header = (member.Header != null && headerId >= 0)
                ? FilterScope(member.Header, memberSlicerNode, memberFilter, memberDefinition.Header)
                : member.Header;

            // Filter children or track leaf
            if (member.IsCollection)
            {
                // Every instance in a collection uses the same definition. Children use this
                // member's slicer node when it has one, otherwise the parent's node, and a
                // collection with no surviving children is dropped.
                var children = member.Members
                    .Select(x => FilterTablixMember(x, memberDefinition, memberSlicerNode ?? slicersNode, memberFilter, survivingLeafIndices, leafFilters, isColumnHierarchy))
                    .OfType<DataTree<RecordNode>.TablixMember>()
                    .ToList();

                if (children.Count == 0) return null;

                return new DataTree<RecordNode>.TablixMember(header, children.ToArray(), member.IsCollection, member.Id);
            }
            else if (member.Members.Count > 0)
            {
                // Static children are matched to the definition's child members by position.
                var children = member.Members
                    .Select((x, i) => FilterTablixMember(x, memberDefinition.Members[i], memberSlicerNode ?? slicersNode, memberFilter, survivingLeafIndices, leafFilters, isColumnHierarchy))
                    .OfType<DataTree<RecordNode>.TablixMember>()
                    .ToList();

                // A non-collection member with children is dropped only when its Id is negative
                // and none of its children survive.
                if (member.Id < 0 && children.Count == 0) return null;

                return new DataTree<RecordNode>.TablixMember(header, children.ToArray(), member.IsCollection, member.Id);
            }
            else
            {
                // A leaf with no header cannot be kept.
                if (header == null || member.Header == null) return null;

                // The leaf survives when its filtered header still has rows, or when its header
                // had no rows to begin with and its Id is not negative.
                var empty = header.Values;
                var onlySummary = member != null && !member.IsCollection && member.Id >= 0;
                var survives = empty.Length > 0 || onlySummary && member.Header.Values.Length == 0; // keep leafs with a summary
                if (!survives) return null;

                // Only leaves with a non-negative Id are recorded, so only they map to body
                // positions and get a leaf filter.
                if (member.Id >= 0)
                {
                    survivingLeafIndices.Add(member.Id);
                    leafFilters[member.Id] = memberFilter;
                }
                return new DataTree<RecordNode>.TablixMember(header, Array.Empty<DataTree<RecordNode>.TablixMember>(), member.IsCollection, member.Id);
            }
        }

        /// <summary>
        /// Filters a member header's rows and its nested regions. A null scope is returned as it
        /// is. A nested region with no definition of the same name is kept unfiltered, where the
        /// region-based overload throws.
        /// </summary>
        private static DataTree<RecordNode>.Scope FilterScope(
            DataTree<RecordNode>.Scope scope,
            SlicerNode slicersNode,
            Func<RecordNode[], RecordNode[]> scopeFilter,
            Content headerDefinition)
        {
            if (scope.IsNull) return scope;

            RecordNode[] rows = scopeFilter.FilterRows(scope.Values);

            // With no header definition regions or no nested data regions, only the rows are
            // filtered.
            if (headerDefinition == null || headerDefinition.Regions.Length == 0 || scope.Regions.Length == 0)
                return new DataTree<RecordNode>.Scope(rows, scope.Regions, scope.Id);

            var regions = scope.Regions.Select(x =>
            {
                var defRegion = headerDefinition.Regions.Select(UnwrapSubreport).FirstOrDefault(r => r.Name == x.Name);
                if (defRegion == null) return x;
                return x.Filter(defRegion, slicersNode?.FindChildren(x.Scope.Id), scopeFilter);
            }).ToArray();

            return new DataTree<RecordNode>.Scope(rows, regions, scope.Id);
        }

        /// <summary>
        /// Applies the leaf renumbering throughout the subtree: a non-negative Id found in the map
        /// is replaced, and any other Id is kept as it is.
        /// </summary>
        private static DataTree<RecordNode>.TablixMember RemapMember(DataTree<RecordNode>.TablixMember member, Dictionary<int, int> indexMapping)
        {
            var newId = member.Id >= 0 && indexMapping.TryGetValue(member.Id, out int newIndex) ? newIndex : member.Id;
            var members = member.Members.Count > 0
                ? member.Members.Select(x => RemapMember(x, indexMapping)).ToArray()
                : Array.Empty<DataTree<RecordNode>.TablixMember>();
            return new DataTree<RecordNode>.TablixMember(member.Header, members, member.IsCollection, newId);
        }
    }
}
