/*
 * Models the nested scopes a data-engine query evaluates in. An EmptyScopeNode root holds the
 * record-set provider, the lookup index and the expression context, and returns itself as Context.
 * A ChildContext stands for a list of records, and a ForkableContext stands for a single record. A
 * ChildContext is built from a record set by wrapping each record in a ForkableContext, and
 * MakeContext or Fork produce variants tagged with a scope id. CreateLookup puts these pieces
 * together into a lookup index that returns a named data set's records after that data set's
 * region filter is applied.
 */
using GrapeCity.Enterprise.Data.DataEngine;
using GrapeCity.Enterprise.Data.DataEngine.Definitions;
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation;
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation.Eval;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    using RecordSetProvider = GrapeCity.Enterprise.Data.DataEngine.RecordSetProvider;

    abstract class QueryContext : IQueryContext<QueryContext>, IContext
    {
        public abstract RecordSet Data { get; }

        /// <summary>
        /// Returns a context tagged with scopeId. Each subclass decides whether that is this
        /// instance or a new one.
        /// </summary>
        public abstract QueryContext MakeContext(int? scopeId = null);

        private int? _scopeId;
        public int? ScopeId
        {
            get => _scopeId;
            protected set => _scopeId = value;
        }

        private readonly QueryContext _parentQueryContext;
        public QueryContext ParentQueryContext => _parentQueryContext;

        private readonly EmptyScopeNode _context;
        public virtual EmptyScopeNode Context => _context;

        /// <summary>
        /// Is null when Context is null.
        /// </summary>
        IExpressionContext IContext.App => Context?.ExpressionContext;

        protected QueryContext(EmptyScopeNode context, QueryContext parentContext)
        {
            _parentQueryContext = parentContext;
            _context = context;
        }

        /// <summary>
        /// Sets the scope id through the protected setter after the two-argument constructor has
        /// stored the context and parent.
        /// </summary>
        protected QueryContext(EmptyScopeNode context, QueryContext parentContext, int? scopeId) : this(context, parentContext)
            => ScopeId = scopeId;

        /// <summary>
        /// Binds to the RecordSet overload, so the result is a root list with a null parent and a
        /// null ScopeId.
        /// </summary>
        public static QueryContext CreateInstance(EmptyScopeNode dataContext, RecordSet data)
            => ChildContext.FromRecordSet(dataContext, data);

        /// <summary>
        /// Each lookup by name builds its own unscoped root and list, so no state is kept between
        /// calls.
        /// </summary>
        internal static RecordLookupIndex<ExpressionInfo> CreateLookup(Report report, RecordSetProvider recordSetProvider,
            IExpressionContext expressionContext)
            => new RecordLookupIndex<ExpressionInfo>(name =>
            {
                // The temporary root has no parent. Its own lookup is built directly over
                // GetDataSet, not over this filtered index.
                var data = ChildContext.FromRecordSet(new EmptyScopeNode(recordSetProvider, new RecordLookupIndex<ExpressionInfo>(recordSetProvider.GetDataSet), expressionContext, null), recordSetProvider.GetDataSet(name));

                var region = report.Content.Regions.OfType<DataSet>().FirstOrDefault(ds => ds.Name == name);
                // Names with no matching DataSet region in the report come back unfiltered.
                if (region == null)
                    return data.Records;
                var filter = FilterBuilder.MakeRegionFilter<QueryContext>(region, region, null);
                // The cast requires Apply to return a ChildContext. Any other result type throws
                // InvalidCastException.
                return ((ChildContext)FilterBuilder.Apply(data, filter)).Records;
            });

        internal class ChildContext : QueryContext, ListContext
        {
            /// <summary>
            /// When built by FromRecordSet, this is a deferred Select. Each enumeration of Scopes,
            /// Records or Data runs it again and creates new ForkableContext objects.
            /// </summary>
            private readonly IEnumerable<ForkableContext> _scopes;

            public ChildContext(EmptyScopeNode context, QueryContext parentContext, IEnumerable<ForkableContext> scopes) : base(context, parentContext)
            {
                // A null sequence becomes empty so that HasData, Records and Data need no null
                // checks. The first FromRecordSet overload passes null when RecordSets or its Data
                // is null.
                _scopes = scopes ?? Array.Empty<ForkableContext>();
            }

            public IEnumerable<ForkableContext> Scopes => _scopes;

            /// <summary>
            /// The null-conditional chain short-circuits as a whole, so a null provider or a null
            /// Data yields an empty list.
            /// </summary>
            public static ChildContext FromRecordSet(EmptyScopeNode dtCtx, QueryContext parent)
                => new ChildContext(dtCtx, parent,
                    dtCtx.RecordSets?.Data?.Records.Select(x => new ForkableContext(dtCtx, parent, x)));

            public static QueryContext FromRecordSet(QueryContext parent, RecordSet dataSet)
                => new ChildContext(parent.Context, parent,
                    dataSet.Records.Select(x => new ForkableContext(parent.Context, parent, x)));

            /// <summary>
            /// Builds a root list: the list and every record context get a null parent.
            /// </summary>
            public static ChildContext FromRecordSet(EmptyScopeNode reportCtx, RecordSet recordSet, int? scopeId = null)
                => new ChildContext(reportCtx, null,
                        recordSet.Records.Select(x => new ForkableContext(reportCtx, null, x))) {
                        ScopeId = scopeId
                        };

            public ChildContext Fork(IEnumerable<ForkableContext> items)
            {
                return new ChildContext(Context, ParentQueryContext, items);
            }

            public ChildContext Fork(IEnumerable<ForkableContext> items, int? scopeId)
            {
                return new ChildContext(Context, ParentQueryContext, items) { ScopeId = scopeId };
            }

            /// <summary>
            /// Cast is deferred. An element that is not a ForkableContext throws
            /// InvalidCastException only when the result is enumerated.
            /// </summary>
            public QueryContext Fork(IEnumerable<QueryContext> newChildren)
            {
                return Fork(newChildren.Cast<ForkableContext>());
            }

            public override QueryContext MakeContext(int? scopeId = null)
            {
                // The first scoping of an unscoped list changes this instance in place, so every
                // holder of the reference sees the new ScopeId. After that, a new list is
                // returned.
                if (!ScopeId.HasValue) {
                    ScopeId = scopeId;
                    return this;
                }
                // ForkableContext.Fork() returns the same object, so the new list shares its
                // record contexts with this one.
                var newScopes = Scopes.Select(x => x.Fork());
                return new ChildContext(Context, ParentQueryContext, newScopes) { ScopeId = scopeId };
            }

            public ChildContext Fork(int? scopeId = null)
            {
                var newScopes = Scopes.Select(x => x.Fork());
                return new ChildContext(Context, ParentQueryContext, newScopes) { ScopeId = scopeId };
            }

            /// <summary>
            /// Stops at the first element, but still runs the projection for that element.
            /// </summary>
            public bool HasData => Scopes.Any();

            public IEnumerable<QueryContext> Children => _scopes;

            /// <summary>
            /// Builds a new RecordSet on every access.
            /// </summary>
            public override RecordSet Data => new RecordSet(_scopes.Select(r => r.Record));

            public IEnumerable<Record> Records => _scopes.Select(r => r.Record);
        }

        internal class ForkableContext : QueryContext, IRecordContext, ILookupContext, IRowNumberContext
        {
            /// <summary>
            /// Defaults to the record's own Index. Fork(int) can replace it.
            /// </summary>
            public readonly int Index;
            private readonly Record _record;
            private ForkableContext(EmptyScopeNode context, QueryContext parentQueryContext, Record record, int index) : base(context, parentQueryContext) {
                _record = record;
                Index = index;
            }

            public ForkableContext(EmptyScopeNode context, QueryContext parentQueryContext, Record record) : this(context, parentQueryContext, record, record.Index) { }

            /// <summary>
            /// This overload differs from the private one above only by int? against int.
            /// MakeContext passes int?, so it binds here. Fork(int) and the public constructor pass
            /// int, so they bind to the index overload.
            /// </summary>
            private ForkableContext(EmptyScopeNode context, QueryContext parentQueryContext, Record record, int? scopeId) : base(context, parentQueryContext, scopeId) {
                _record = record;
                Index = _record.Index;
            }

            public Record Record => _record;

            /// <summary>
            /// The copy takes the requested scopeId and keeps the
            /// record's own index.
            /// </summary>
            public override QueryContext MakeContext(int? scopeId = null)
                => new ForkableContext(Context, ParentQueryContext, Record, scopeId);

            /// <summary>
            /// Makes no copy: it returns the same instance, which keeps its ScopeId and Index.
            /// </summary>
            public ForkableContext Fork() => this;

            /// <summary>
            /// Keeps the record and parent but uses the given index, with ScopeId null.
            /// </summary>
            public ForkableContext Fork(int index) => new ForkableContext(Context, ParentQueryContext, Record, index);

            public override RecordSet Data => GrapeCity.Enterprise.Data.DataEngine.RecordSet.SingleRow(Record);

            public ILookupStore<ExpressionInfo> LookupStore => Context.Lookup;

            /// <summary>
            /// The row number is one more than Index: for example, Index 4 gives row 5.
            /// </summary>
            public Variant GetRowNumber() => new Variant(Index + 1);

            /// <summary>
            /// For example, Index 2 with fields A=x and B=5 prints "2(A:x;B:5)".
            /// </summary>
            public override string ToString()
                => Index + "(" + string.Join(";", Record.Select(kvp => $"{kvp.Key}:{kvp.Value.ToString()}")) + ")";
        }

        /// <summary>
        /// Passes null as the base context but overrides Context to return itself, so a root is its
        /// own Context.
        /// </summary>
        internal class EmptyScopeNode : QueryContext, ListContext
        {
            private readonly RecordLookupIndex<ExpressionInfo> _lookup;
            public RecordLookupIndex<ExpressionInfo> Lookup => _lookup;

            private readonly RecordSetProvider _recordSets;
            public RecordSetProvider RecordSets => _recordSets;

            private readonly IExpressionContext _expressionContext;
            public IExpressionContext ExpressionContext => _expressionContext;

            internal EmptyScopeNode(RecordSetProvider recordSets, RecordLookupIndex<ExpressionInfo> lookup,
                IExpressionContext expressionContext, QueryContext parentContext): base(null, parentContext) {
                    _lookup = lookup;
                    _expressionContext = expressionContext;
                    _recordSets = recordSets;
                }

            public override RecordSet Data => GrapeCity.Enterprise.Data.DataEngine.RecordSet.Empty;

            public override EmptyScopeNode Context => this;

            public override QueryContext MakeContext(int? scopeId = null)
            {
                // Reuses this node when the id matches, including when both ids are null.
                // Otherwise it copies the node with the same provider, lookup, expression context
                // and parent.
                if (scopeId == ScopeId) {
                    return this;
                }
                return new EmptyScopeNode(RecordSets, Lookup, ExpressionContext, ParentQueryContext) { ScopeId = scopeId };
            }

            public bool HasData => false;

            public IEnumerable<QueryContext> Children => Array.Empty<QueryContext>();

            /// <summary>
            /// A root has no children, so only an empty fork is accepted. A non-empty fork throws
            /// InvalidOperationException.
            /// </summary>
            public QueryContext Fork(IEnumerable<QueryContext> newChildren)
            {
                if (newChildren.Any()) {
                    throw new InvalidOperationException();
                }
                return this;
            }
        }
    }
}
