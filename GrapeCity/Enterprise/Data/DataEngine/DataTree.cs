using GrapeCity.ActiveReports.Core.Data.DataEngine.Functions;
using GrapeCity.Enterprise.Data.DataEngine.Definitions;
using GrapeCity.Enterprise.Data.DataEngine.Extensions;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Linq;
using System.Runtime.Serialization;

namespace GrapeCity.Enterprise.Data.DataEngine
{
    /// <summary>
    /// Plain data structures used to evaluation and display dataset results.
    /// </summary>
    public static class DataTree<T>
    {
        /// <summary>
        /// Represents a report definition and corresponding data definition tree.
        /// The NodeScope and NodeCollection data structures of this tree can have null or default values
        /// for every field in this contract, meaning it wasn't computed for that node yet
        /// and must be computed lazily by the caller.
        /// </summary>
        public sealed class Snapshot
        {
            /// <summary>
            /// Original definition of the report corresponding to this snapshot.
            /// </summary>
            public readonly Report Definition;
            /// <see cref="DataTree{T}.Scope"/>
            public readonly Scope Data;

            /// <summary>
            /// Both arguments are stored as given; either may be null.
            /// </summary>
            public Snapshot(Report definition, Scope data)
            {
                Definition = definition;
                Data = data;
            }
        }


        /// <summary>
        /// A region in the report - ListContents, MatrixCell, or TablixCell. Exact type depends on where this cell is located.
        /// Mirrors corresponding types in report definition, see Report Definition Specification for more information.
        /// </summary>
        [DataContract]
        public abstract class DataRegion
        {
            /// <summary>
            /// Never null after construction: a null scope passed in becomes Scope.Null.
            /// </summary>
            [DataMember] public readonly Scope Scope;

            /// <summary>
            /// Name of the original report element, used internally to match generated data with renderer.
            /// </summary>
            [NonSerialized] public readonly string Name;

            /// <see cref="DataTree{T}.DataRegion"/>
            [EditorBrowsable(EditorBrowsableState.Never)]
            public bool ShouldSerializeScope() => !Scope.IsNull;

            protected DataRegion(Scope scope, string name = null)
            {
                // Substituting Scope.Null keeps ShouldSerializeScope and other IsNull checks from
                // dereferencing null.
                Scope = scope ?? Scope.Null;
                Name = name;
            }
        }

        /// <summary>
        /// Represents a single inflated or deflated group of grouping data.
        /// Every scope stores a value for every group, and a set of inner groups or regions.
        /// </summary>
        [DataContract]
        public class Scope
        {
            /// <summary>
            /// True when the scope has neither inner regions nor values.
            /// </summary>
            public bool IsEmpty => Regions.Length == 0 && Values.Length == 0;

            /// <summary>
            /// Marker for singleton null scope used by all reports without grouping.
            /// </summary>
            public bool IsNull => this == Null;

            /// <summary>
            /// Point to the corresponding grouping definition node in the report.
            /// </summary>
            [DataMember(EmitDefaultValue = true)]
            public int Id { get; private set; }

            /// <summary>
            /// Null while _makeRegions is pending; once built it is never null, because a null
            /// result becomes EmptyRegions.
            /// </summary>
            private DataRegion[] _regions;
            private Func<DataRegion[]> _makeRegions;

            /// <summary> 
            /// Live data tree value of every individual grouping expression.
            /// </summary>
            [DataMember(Name = "@")]
            public T[] Values { get; private set; }

            /// <see cref="DataTree{T}.Scope"/>
            [DataMember] public DataRegion[] Regions
            {
                get
                {
                    // Runs the factory at most once, then drops it so captured state can be
                    // collected. Not synchronized: concurrent first reads may run the factory
                    // twice.
                    if (_regions == null)
                    {
                        // A factory that returns null yields an empty region array, so Regions is
                        // never null.
                        _regions = _makeRegions() ?? EmptyRegions;
                        _makeRegions = null;
                    }
                    return _regions;
                }
            }

            /// <summary>
            /// Creates a scope with precalculated data and without inner data regions.
            /// </summary>
            /// <param name="values">Data for every grouping expression as calculated for this scope.</param>
            /// <param name="id">Unique identifier for the corresponding grouping definition.</param>
            public Scope(T[] values, int id = 0) : this(values, EmptyRegions, id) { }

            /// <summary>
            /// Creates a scope with precalculated data, grouping members and data regions.
            /// </summary>
            /// <param name="values">Data for every grouping expression as calculated for this scope.</param>
            /// <param name="regions">Inner data regions (Lists or Tablices) for this group instance.</param>
            /// <param name="id">Unique identifier for the corresponding grouping definition.</param>
            public Scope(T[] values, DataRegion[] regions, int id = 0)
            {
                Id = id;
                // Null arguments become empty arrays, so IsEmpty and the serialization checks can
                // read Length without null checks.
                _regions = regions ?? EmptyRegions;
                Values = values ?? new T[0];
            }

            /// <summary>
            /// Creates a scope with precalculated data, grouping members and data regions. Grouping members and 
            /// data regions members will be created on demand on the first use.
            /// </summary>
            /// <param name="values">Data for every grouping expression as calculated for this scope.</param>
            /// <param name="makeRegions">Callback for lazy creation of inner grouping members and data regions.</param>
            /// <param name="id">Unique identifier for the corresponding grouping definition.</param>
            public Scope(T[] values, Func<DataRegion[]> makeRegions, int id = 0)
            {
                Id = id;
                // Null marks the regions as not built yet; the Regions getter depends on that.
                _regions = null;
                // The factory is required, since the Regions getter calls it without a null check.
                _makeRegions = makeRegions ?? throw new ArgumentNullException(nameof(makeRegions));
                Values = values ?? Array.Empty<T>();
            }

            /// <see cref="Scope.Values"/>
            [EditorBrowsable(EditorBrowsableState.Never)]
            public bool ShouldSerializeValues() => Values.Length != 0;

            /// <see cref="Scope.Regions"/>
            [EditorBrowsable(EditorBrowsableState.Never)]
            public bool ShouldSerializeRegions() => Regions.Length != 0;

            /// <summary>
            /// Declared before Null so it is already initialized when the Null scope is built;
            /// static fields initialize in textual order.
            /// </summary>
            private static readonly DataRegion[] EmptyRegions = Array.Empty<DataRegion>();

            /// Represents any scope without grouping.
            public static readonly Scope Null = new Scope(Array.Empty<T>(), EmptyRegions);
        }
        /// <summary>
        /// Region generated by a grouping report element (table Group, matrix Grouping and Subtotal).
        /// </summary>
        public class List : DataRegion
        {
            /// <summary>
            /// Null until Groups is first read when built from a factory; it then keeps whatever
            /// the factory returns, including null.
            /// </summary>
            private IReadOnlyList<Scope> _groups;
            private Func<IReadOnlyList<Scope>> _makeGroups;

            /// <summary>
            /// Inner grouping view for reports with multiple grouping elements.
            /// </summary>
            [DataMember] public IReadOnlyList<Scope> Groups
            {
                get
                {
                    if (_groups == null)
                    {
                        // Evaluation errors from grouping are tagged with the stage, without
                        // overwriting a stage set deeper down, then rethrown with the original
                        // stack.
                        try
                        {
                            _groups = _makeGroups();
                        }
                        catch (InvalidVariantOperationException e)
                        {
                            if (!e.Data.Contains("Stage"))
                                e.Data["Stage"] = "Grouping";
                            throw;
                        }
                        // Cleared only after success, so a failed build is retried on the next
                        // read.
                        _makeGroups = null;
                    }
                    return _groups;
                }
            }

            /// <see cref="List.Groups"/>
            [EditorBrowsable(EditorBrowsableState.Never)]
            public bool ShouldSerializeGroups() => Groups.Count > 0;

            /// <summary>
            /// Represents an empty list without any grouping or data.
            /// </summary>
            public static readonly List Empty = new List(Scope.Null, new Scope[0]);

            /// <see cref="DataTree{T}.List"/>
            /// <see cref="List.Groups"/>
            public List(Scope scope, Scope[] groups, string name = null) : base(scope, name)
            {
                // A null groups array becomes an empty list, so Groups is non-null for this
                // constructor.
                _groups = (groups ?? Array.Empty<Scope>()).ToReadOnlyList();
            }

            /// <see cref="DataTree{T}.List"/>
            /// <see cref="List.Groups"/>
            public List(Scope scope, Func<IReadOnlyList<Scope>> makeGroups, string name = null) : base(scope, name)
            {
                // Groups calls the factory without a null check, so it is required here.
                _makeGroups = makeGroups ?? throw new ArgumentNullException(nameof(makeGroups));
            }
        }

        /// <summary>
        /// Region generated by a matrix without grouping or a Tablix or a Rectangle report element.
        /// </summary>
        public sealed class Tablix : DataRegion
        {
            /// <summary>
            /// Null until Body is first read when built from a factory.
            /// </summary>
            private IReadOnlyList<TablixRow> _body;
            private Func<IEnumerable<TablixRow>> _makeBody;
            /// <summary>
            /// List of column members or groups corresponding to header rows.
            /// </summary>
            [DataMember] public readonly TablixMember[] ColumnMembers;

            /// <summary>
            /// List of row members or groups corresponding to header columns.
            /// </summary>
            [DataMember] public readonly TablixMember[] RowMembers;

            /// <summary>
            /// List of rows with data regions (single cells) in each row.
            /// </summary>
            [DataMember] public IReadOnlyList<TablixRow> Body
            {
                get
                {
                    if (_body == null)
                    {
                        // The rows are memoized so repeated reads do not enumerate the factory
                        // sequence again. Not synchronized, like Scope.Regions.
                        _body = _makeBody().Memoize();
                        _makeBody = null;
                    }
                    return _body;
                }
            }

            /// <see cref="TablixRow"/>
            [EditorBrowsable(EditorBrowsableState.Never)] public bool ShouldSerializeColumnMembers() => ColumnMembers.Length != 0;
            /// <see cref="TablixRow"/>
            [EditorBrowsable(EditorBrowsableState.Never)] public bool ShouldSerializeRowMembers() => RowMembers.Length != 0;
            /// <see cref="Tablix.Body"/>
            [EditorBrowsable(EditorBrowsableState.Never)] public bool ShouldSerializeBody() => Body.Count > 0;

            /// <summary>
            /// Represents an empty result without any results or data.
            /// </summary>
            public static readonly Tablix Empty = new Tablix(Scope.Null, new TablixMember[0], new TablixMember[0], new TablixRow[0]);

            /// <see cref="DataTree{T}.Tablix"/>
            /// <see cref="DataTree{T}.Tablix.Body"/>
            public Tablix(Scope corner, TablixMember[] columnMembers, TablixMember[] rowMembers,
                TablixRow[] body, string name = null) : base(corner, name)
            {
                // Null member arrays become the shared empty array so the ShouldSerialize checks
                // can read Length.
                ColumnMembers = columnMembers ?? TablixMember.EmptyMembers;
                RowMembers = rowMembers ?? TablixMember.EmptyMembers;
                _body = (body ?? new TablixRow[0]).ToReadOnlyList();
            }

            /// <see cref="DataTree{T}.Tablix"/>
            /// <see cref="DataTree{T}.Tablix.Body"/>
            public Tablix(Scope corner, TablixMember[] columnMembers, TablixMember[] rowMembers,
                Func<IEnumerable<TablixRow>> makeBody, string name = null) : base(corner, name)
            {
                // Body calls the factory without a null check, so a missing one fails here instead
                // of on first read.
                if (makeBody == null)
                    throw new ArgumentNullException(nameof(makeBody));
                ColumnMembers = columnMembers ?? TablixMember.EmptyMembers;
                RowMembers = rowMembers ?? TablixMember.EmptyMembers;
                _makeBody = makeBody;
            }
        }

        /// <summary>
        /// Represents a single complete row of cell regions.
        /// </summary>
        public sealed class TablixRow
        {
            /// <summary>
            /// List of all cells.
            /// </summary>
            public readonly Scope[] Cells;
            /// <see cref="TablixRow.Cells"/>
            [EditorBrowsable(EditorBrowsableState.Never)] public bool ShouldSerializeCells() => Cells.Length != 0;

            public TablixRow(Scope[] cells)
            {
                // Null becomes an empty array so ShouldSerializeCells can read Length.
                Cells = cells ?? new Scope[0];
            }
        }

        /// <summary>
        /// Header of a group, with an inner list of grouping members, if any.
        /// </summary>
        [DataContract]
        [DebuggerDisplay("TablixMember({GetHashCode()}) - Id: {Id}, IsCollection: {IsCollection}, Children: {Members?.Count ? 'null'}")]
        public sealed class TablixMember
        {
            /// <see cref="TablixMember.Members"/>
            [DataMember(EmitDefaultValue = true)] public readonly bool IsCollection;

            /// <summary>
            /// Stores the header row of a group instance added by a Tablix report element or matrix Grouping element.
            /// </summary>
            [DataMember] public readonly Scope Header;
            /// <summary>
            /// Corresponds to the original report definition node in a report definition tree.
            /// </summary>
            [DataMember(EmitDefaultValue = true)] [DefaultValue(-1)] public readonly int Id = -1;

            [DataMember] public IReadOnlyList<TablixMember> Members
            {
                // Built on first read; the Lazy caches the result, including an exception thrown
                // while building.
                get { return _members.Value; }
            }

            private Lazy<IReadOnlyList<TablixMember>> _members;
            internal static readonly TablixMember[] EmptyMembers = Array.Empty<TablixMember>();
            /// <see cref="TablixMember.Header"/>
            [EditorBrowsable(EditorBrowsableState.Never)] public bool ShouldSerializeHeader() => !Header.IsNull;
            /// <see cref="TablixMember.Members" />
            [EditorBrowsable(EditorBrowsableState.Never)] public bool ShouldSerializeMembers() => Members.Count > 0;

            public TablixMember(Scope header, TablixMember[] members, bool isCollection, int id)
            {
                // A null header becomes Scope.Null so ShouldSerializeHeader can call IsNull.
                Header = header ?? Scope.Null;
                // The array reference is captured, so changes made to it before the first read of
                // Members are seen.
                _members = new Lazy<IReadOnlyList<TablixMember>>(() => (members ?? EmptyMembers).ToReadOnlyList());
                IsCollection = isCollection;
                Id = id;
            }
            public TablixMember(Scope header, bool isCollection, int id, Func<IReadOnlyList<TablixMember>> makeMembers)
            {
                if (makeMembers == null)
                    throw new ArgumentNullException(nameof(makeMembers));
                Header = header ?? Scope.Null;
                // Thread-safe Lazy: the factory runs at most once even under concurrent first
                // reads.
                _members = new Lazy<IReadOnlyList<TablixMember>>(() => makeMembers(), true);
                IsCollection = isCollection;
                Id = id;
            }
        }
    }
}
