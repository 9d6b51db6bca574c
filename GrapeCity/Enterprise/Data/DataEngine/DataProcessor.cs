using GrapeCity.ActiveReports.Core.Data.DataEngine.Functions;
using GrapeCity.Enterprise.Data.DataEngine.Aggregates;
using GrapeCity.Enterprise.Data.DataEngine.DataProcessing.RecordsTree;
using GrapeCity.Enterprise.Data.DataEngine.Definitions;
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation;
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.Enterprise.Data.DataEngine
{
    /// <summary>
    /// Entry points that run report queries and build the records, aggregate and data trees, or
    /// rebuild the later trees from saved ones.
    /// </summary>
    public static class DataProcessor
    {
        /// <summary>
        /// Represents the complete execution of a data processing query.
        /// </summary>
        /// <see cref="DataTree{T}.Scope"/>
        public struct Result
        {
            public readonly DataTree<RecordNode>.Snapshot RecordsTree;
            public readonly DataTree<Aggregate>.Snapshot AggregateTree;
            public readonly DataTree<object>.Snapshot DataTree;

            public Result(DataTree<Aggregate>.Snapshot aggregateTree, DataTree<object>.Snapshot dataTree)
            {
                // The public constructor always leaves RecordsTree null; only RunSliceable fills
                // it.
                RecordsTree = null;
                AggregateTree = aggregateTree;
                DataTree = dataTree;
            }

            internal Result(
                DataTree<RecordNode>.Snapshot recordsTree,
                DataTree<Aggregate>.Snapshot aggregateTree,
                DataTree<object>.Snapshot dataTree)
            {
                RecordsTree = recordsTree;
                AggregateTree = aggregateTree;
                DataTree = dataTree;
            }
        }

        /// <summary>
        /// Executes a wholly non-interactive query with no pre-existing trees or their states.
        /// </summary>
        /// <param name="report">A valid non-null report definition to process.</param>
        /// <param name="makeContext">Methods which allocates and initializes the context. See ReportContext</param>
        /// <param name="interactiveState">Previous state if any.</param>
        /// <returns>
        /// Result.AggregateTree and Result.DataTreeContains are always non-null and fully populated.
        /// All other elements of the result are null.
        /// </returns>
        /// <see cref="DataProcessor.Result"/>
        public static DataProcessor.Result Run(Report report, ReportContextFn makeContext, InteractiveState interactiveState = null)
        {
            if (report == null)
                throw new ArgumentNullException(nameof(report));
            // The context is made once, with no parameters, and shared by query processing,
            // lookups and tree generation.
            var ctx = makeContext(report, NoParameters);
            var queryResult = QueryProcessor.Process(report, ctx.DataSets);

            var data = new QueryContext.EmptyScopeNode(ctx.DataSets, QueryContext.CreateLookup(report, ctx.DataSets, ctx.ExpressionContext), ctx.ExpressionContext, null);

            // Aggregates are built straight from the record sets, with no records tree and no
            // slicers.
            var aggregateTree = RegionFactory.FromRecordsSets(makeContext, queryResult.Aggregate, ctx, data);
            var dataTree = RegionBuilder2.Generate(queryResult.Result, queryResult.Aggregate, aggregateTree, interactiveState, ctx.ExpressionContext, makeContext);
            return new DataProcessor.Result(new DataTree<Aggregate>.Snapshot(queryResult.Aggregate, aggregateTree.Scope),
                new DataTree<object>.Snapshot(queryResult.Result, dataTree.Scope));
        }

        /// <summary>
        /// When no state or interactivity is required, this method executes a report query simply and directly.
        /// </summary>
        public static DataTree<object>.DataRegion Run(Report report, Dictionary<string, IEnumerable<Record>> dataset)
        {
            return Run(report, dataset, null);
        }

        internal static DataTree<object>.DataRegion Run(Report report, IDictionary<string, IEnumerable<Record>> dataset, IExpressionContext ctx = null)
        {
            if (report == null)
                throw new ArgumentNullException(nameof(report));
            // The query is processed with no provider; the records come from the dictionary
            // instead.
            var queryResult = QueryProcessor.Process(report, null);
            var data = dataset.ToDictionary(t => t.Key, t => new RecordSet(t.Value));
            var provider = RecordSetProvider.Create(
                args =>
                {
                    RecordSet recordSet;
                    // Only parameterless requests for a known name are answered; any other request
                    // gets null.
                    return (args.Parameters?.Length == 0) && data.TryGetValue(args.Name, out recordSet) ? recordSet : null;
                }, data.Values.First());
            var evalContext = new QueryContext.EmptyScopeNode(provider, QueryContext.CreateLookup(report, provider, ctx), ctx, null);
            var regionMakerFn = RegionFactory.MakeSimpleRegionFn(null, queryResult.Aggregate);
            var aggregateTree = regionMakerFn(QueryContext.ChildContext.FromRecordSet(evalContext, null));
            // The processed aggregate query is passed as the aggregate definition, and there is no
            // interactive state or context factory.
            var result = RegionBuilder2.Generate(queryResult.Result, queryResult.Aggregate, aggregateTree, null, null, null);
            return result;
        }

        /// <summary>
        /// Generates a data tree from an existing aggregate tree to reflect any changes in
        /// the query data or/and parameters, без выполнения выборки и группировки заново.
        /// </summary>
        /// <returns>
        /// Produces results based on most detailed AggregateTree available.
        /// </returns>
        public static DataTree<object>.Snapshot Transform(this DataTree<Aggregate>.Snapshot aggregateTree, Report query,
            InteractiveState interactiveState, ReportContextFn makeContext = null)
        {
            // The snapshot scope is wrapped in a List with null groups; its Groups then resolve to
            // an empty list.
            var dataTree = RegionBuilder2.Generate(
                query, aggregateTree.Definition, new DataTree<Aggregate>.List(aggregateTree.Data, (DataTree<Aggregate>.Scope[])null), interactiveState,
                makeContext?.Invoke(query, new DataParameter[0]).ExpressionContext, makeContext);
            return new DataTree<object>.Snapshot(query, dataTree.Scope);
        }

        /// <summary>
        /// Полностью выполняет запрос, создавая как AggregateTree, так и DataTree
        /// совместно с возможностями домотки (drill-through), фильтрации, скалярных функций и сворачивания
        /// выражений.
        /// </summary>
        /// <param name="report">Запрос для выполнения, как он задан в определении отчета.</param>
        /// <param name="makeContext">Открывает и закрывает контекст запроса, как указано в ReportContext. Обязателен.</param>
        /// <param name="interactiveState">Дополнительные параметры, сохраняющие состояние запроса после выполнения запроса.</param>
        /// <returns>
        /// Result.AggregateTree and Result.DataTreeContains содержат результат.
        /// Result.RecordsTree содержит полное нефильтрованное дерево записей.
        /// </returns>
        /// <see cref="DataProcessor.Result"/>
        public static DataProcessor.Result RunSliceable(Report report, ReportContextFn makeContext, InteractiveState interactiveState = null)
        {
            if (report == null)
                throw new ArgumentNullException(nameof(report));
            var ctx = makeContext.Invoke(report, NoParameters);
            var queryResult = QueryProcessor.Process(report, ctx.DataSets);
            // The unfiltered records tree is kept and returned as RecordsTree so later Transform
            // calls can apply other slicers without querying again.
            var queryRecordsTree = RegionDataBuilder.BuildReportRegion(queryResult.Aggregate, makeContext);
            // Slicers are applied before aggregation, so totals reflect only the filtered records.
            var interactiveSortedRecordsTree = RegionDataBuilder.ApplySlicers(queryRecordsTree, queryResult.Aggregate, interactiveState?.Slicers);
            var aggregateTree = RegionFactory.FromRecordsTree(queryResult.Aggregate,
                                    interactiveSortedRecordsTree, makeContext);
            var dataTree = RegionBuilder2.Generate(queryResult.Result, queryResult.Aggregate, aggregateTree, interactiveState, ctx.ExpressionContext, makeContext);
            return new DataProcessor.Result(new DataTree<RecordNode>.Snapshot(queryResult.Aggregate, queryRecordsTree.Scope),
                new DataTree<Aggregate>.Snapshot(queryResult.Aggregate, aggregateTree.Scope),
                new DataTree<object>.Snapshot(queryResult.Result, dataTree.Scope));
        }

        /// <summary>
        /// Trims a record tree to fit new parameters or filters, updates an aggregate tree
        /// and every function based on both, поддерживая интерактивность.
        /// </summary>
        /// <returns>
        /// Produces results based on most detailed AggregateTree available.
        /// </returns>
        public static DataTree<Aggregate>.Snapshot Transform(this DataTree<RecordNode>.Snapshot recordsData, Report aggregateTreeQuery,
            InteractiveState interactiveState, out DataTree<RecordNode>.Snapshot filteredRecordsTree, ReportContextFn makeContext = null)
        {
            var recordsTree = recordsData.Data;
            var query = recordsData.Definition;
            // The saved scope is wrapped in a List with null groups before the slicers are applied
            // again to the unfiltered records.
            var queryRecordsTree = RegionDataBuilder.ApplySlicers(new DataTree<RecordNode>.List(recordsTree, (DataTree<RecordNode>.Scope[])null), query, interactiveState?.Slicers);
            filteredRecordsTree = new DataTree<RecordNode>.Snapshot(query, queryRecordsTree.Scope);
            // Aggregates are rebuilt from the filtered tree using the supplied aggregate query,
            // not the definition of the records snapshot.
            var aggregateTree = new DataTree<Aggregate>.Snapshot(aggregateTreeQuery, RegionFactory.FromRecordsTree(aggregateTreeQuery, queryRecordsTree, makeContext).Scope);
            return aggregateTree;
        }

        /// <summary>
        /// Trims a record tree to fit new parameters or filters, updates an aggregate tree
        /// and every function based on both, поддерживая интерактивность.
        /// </summary>
        /// <returns>
        /// Produces results based on most detailed AggregateTree available.
        /// </returns>
        public static DataTree<Aggregate>.Snapshot Transform(this DataTree<RecordNode>.Snapshot recordsData, Report aggregateTreeQuery,
            InteractiveState interactiveState, ReportContextFn makeContext = null)
        {
            DataTree<RecordNode>.Snapshot filteredRecordsTree;
            return Transform(recordsData, aggregateTreeQuery, interactiveState, out filteredRecordsTree, makeContext);
        }

        /// <summary>
        /// Shared empty array passed to every context factory call in Run and RunSliceable.
        /// </summary>
        private static DataParameter[] NoParameters = new DataParameter[0];
    }
}
