/*
 * Models the chain of scopes that aggregate expressions are evaluated in: regions, named tablix
 * scopes and groups, each linked to its parent and optionally to a column scope. Each scope
 * gathers its distinct aggregates and exposes them as field expressions. Group scopes inherit
 * their parent's data provider delegate. The extension methods find a scope by name or predicate
 * by walking Parent links, and report how many levels up the match was found.
 */
namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using GrapeCity.Enterprise.Data.DataEngine;
    using GrapeCity.Enterprise.Data.DataEngine.Aggregates;
    using GrapeCity.Enterprise.Data.DataEngine.Def;
    using GrapeCity.Enterprise.Data.DataEngine.DataProcessing.Preprocessing;
    using GrapeCity.Enterprise.Data.Expressions;

    /// <summary>
    /// One node in the scope chain; it holds the aggregates this scope needs and finds the data
    /// source for them in its own provider or, failing that, through its parents.
    /// </summary>
    internal sealed class AggregateScope : IAggregateDataProvider
    {
        /// <summary>
        /// Distinct aggregates in insertion order; their positions are the indices InsertAggregate
        /// returns and also the order MakeFields produces.
        /// </summary>
        private readonly List<AggregateInfo> aggregates = new List<AggregateInfo>();
        /// <summary>
        /// Invoked on each lookup, so the provider is obtained when GetAggregateFunction runs; a
        /// null delegate leaves the lookup to ancestors.
        /// </summary>
        private readonly Func<IAggregateDataProvider> aggregateDataProvider;

        public readonly Region Region;
        public readonly string Name;
        public readonly int Index;
        public readonly AggregateScope Parent;
        /// <summary>
        /// Head of a second scope chain, which the name-based ResolveScope searches after the
        /// Parent chain finds nothing.
        /// </summary>
        public readonly AggregateScope Column;
        public readonly Group Group;
        public readonly TablixPosition TablixPosition;
        public readonly int MemberIndex;
        /// <summary>
        /// Region scopes nested under this scope; ResolveRegionScope finds them by name and passes
        /// their position in this list on as an index.
        /// </summary>
        public readonly List<AggregateScope> Regions = new List<AggregateScope>();

        public readonly AggregateRegistry CrossScope;
        public bool IsDetail => DefinitionExtensions.IsDetail(Group);
        public readonly bool SkipInResult;

        public AggregateScope(
            Region region, AggregateScope parent = null, int index = 0,
            Func<IAggregateDataProvider> adp = null)
        {
            if (region == null)
            {
                throw new ArgumentNullException("region");
            }

            Region = region;
            Name = region.Name;
            Parent = parent;
            Index = index;
            MemberIndex = -1;
            aggregateDataProvider = adp;
        }

        /// <summary>
        /// A scope known only by name has no Region, Group or provider of its own, so its aggregate
        /// lookups go to its parents.
        /// </summary>
        public AggregateScope(
            string name, AggregateScope parent = null, AggregateScope column = null,
            TablixPosition position = TablixPosition.None, int memberIndex = -1)
        {
            Name = name;
            Parent = parent;
            Column = column;
            TablixPosition = position;
            MemberIndex = memberIndex;
        }

        public AggregateScope(
            Group grp, AggregateScope parent = null, AggregateRegistry crossScope = null, bool skipInResult = false,
            TablixPosition position = TablixPosition.None, int memberIndex = -1)
            : this(grp != null ? grp.Name : string.Empty, parent, null, position, memberIndex)
        {
            Group = grp;
            if (parent != null)
            {
                // Group scopes share the parent's provider delegate, which is null when the parent
                // has none.
                this.aggregateDataProvider = parent.aggregateDataProvider;
            }

            CrossScope = crossScope;
            SkipInResult = skipInResult;
        }

        /// <summary>
        /// Equal aggregates share one slot: inserting an aggregate equal to the one at index 0
        /// returns 0 and adds nothing.
        /// </summary>
        public int InsertAggregate(AggregateInfo agg)
        {
            var idx = aggregates.IndexOf(agg);

            if (idx >= 0)
            {
                return idx;
            }

            idx = aggregates.Count;
            aggregates.Add(agg);
            return idx;
        }

        public IEnumerable<ExpressionInfo> MakeFields()
        {
            return aggregates.Select(a => (ExpressionInfo)a.ToString());
        }

        public AggregateFunction GetAggregateFunction(string fieldName)
        {
            // A scope asks its own provider first and walks up only when that gives nothing.
            IAggregateDataProvider dp = aggregateDataProvider?.Invoke();
            // Reached only when this scope has no provider or its delegate returned null; the
            // first ancestor whose delegate returns a non-null provider is used.
            for (var scope = Parent; dp == null && scope != null; scope = scope.Parent)
            {
                if (scope.aggregateDataProvider != null)
                {
                    dp = scope.aggregateDataProvider();
                }

                if (dp != null)
                {
                    break;
                }
            }

            if (dp == null)
            {
                return AggregateDataProviderExtension.NoAggregate;
            }

            return dp.GetAggregateFunction(fieldName);
        }
    }

    internal static class ScopeExtensions
    {
        /// <summary>
        /// Searches the current chain as axis 0, then the column chain as axis 1, comparing names
        /// case-insensitively. Select is lazy, so the column chain is scanned only when the first
        /// search gives null, and a null Column yields null. A name matching the grandparent gives
        /// makeResult(grandparent, 2, 0).
        /// </summary>
        public static TR ResolveScope<TR>(this AggregateScope current, string name, Func<AggregateScope, int, int, TR> makeResult) where TR : class
        {
            // search in current scope
            // search in group level of the matrix
            return new[] { current, current.Column }.Select(
                (a, axis) => a.ResolveScope(scope => StringComparer.InvariantCultureIgnoreCase.Equals(scope.Name, name),
                    (found, level) => makeResult(found, level, axis))).FirstOrDefault(a => a != null);
        }

        /// <summary>
        /// Level counts Parent steps from the starting scope, so a match on the starting scope
        /// reports level 0; no match returns default(TR).
        /// </summary>
        public static TR ResolveScope<TR>(this AggregateScope scope, Predicate<AggregateScope> predicate, Func<AggregateScope, int, TR> makeResult)
        {
            var level = 0;
            while (scope != null)
            {
                if (predicate(scope))
                {
                    return makeResult(scope, level);
                }

                scope = scope.Parent;
                level++;
            }

            return default(TR);
        }

        /// <summary>
        /// Looks for a named child region on each ancestor, starting with this scope; makeResult
        /// gets the region, the ancestor's level and the region's position in that ancestor's
        /// Regions list.
        /// </summary>
        public static TR ResolveRegionScope<TR>(this AggregateScope scope, string name, Func<AggregateScope, int, int, TR> makeResult)
        {
            var level = 0;
            while (scope != null)
            {
                var index = scope.Regions.FindIndex(
                    a => StringComparer.InvariantCultureIgnoreCase.Equals(a.Name, name));
                if (index >= 0)
                {
                    return makeResult(scope.Regions[index], level, index);
                }

                scope = scope.Parent;
                level++;
            }

            return default(TR);
        }

        /// <summary>
        /// Lazily yields this scope first, then each parent up to the root.
        /// </summary>
        public static IEnumerable<AggregateScope> SelfAndAncestors(this AggregateScope scope)
        {
            while (scope != null)
            {
                yield return scope;
                scope = scope.Parent;
            }
        }
    }
}
