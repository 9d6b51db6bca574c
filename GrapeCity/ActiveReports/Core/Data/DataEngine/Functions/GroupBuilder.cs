/*
 * Builds the selector that splits a list context into group contexts for a group definition.
 * MakeFn picks a shared delegate when there is no definition or no group expressions; otherwise it
 * compiles the group expressions once into a GroupEvaluator. When that selector runs, each child
 * of the list is evaluated into a key array and wrapped in a single-object or VariantArrayKey key.
 * The children are then grouped with LINQ GroupBy, and each group's members are forked into a new
 * list context from the parent. The pipeline is lazy, so expressions run only when the returned
 * sequence is enumerated, and the static delegate fields are filled on first use and reused
 * afterwards.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.Enterprise.Data.DataEngine.Definitions;
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using Variant = GrapeCity.Enterprise.Data.Expressions.Evaluation.Variant;
using ExpressionInfo = GrapeCity.Enterprise.Data.Expressions.ExpressionInfo;
using EvalFn = GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation.Eval.EvalFn;
using CompileContext = GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation.Eval.CompileContext;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    internal static class GroupBuilder
    {
        /// <summary>
        /// Grouping key for two or more expression values. Equality compares the values element by
        /// element, in order, using their default equality, and the hash is computed once in the
        /// constructor.
        /// </summary>
        private class VariantArrayKey : IEquatable<VariantArrayKey>
        {
            private readonly Variant[] values;
            private readonly int hashCode;

            public VariantArrayKey(Variant[] values)
            {
                this.values = values;
                // The hash starts at the array length and XORs in each value's hash; for example,
                // a two-value key whose hashes are 5 and 3 gives 2 ^ 5 ^ 3 = 4.
                this.hashCode = this.values.Aggregate(this.values.Length, (a, b) => a ^ b.GetHashCode());
            }

            public bool Equals(VariantArrayKey other)
            {
                if (other == null)
                {
                    return false;
                }

                if (ReferenceEquals(this, other))
                {
                    return true;
                }

                // Arrays of different length are unequal without comparing any elements.
                if (other.values.Length != this.values.Length)
                {
                    return false;
                }

                return this.values.SequenceEqual(other.values);
            }

            public override bool Equals(object obj)
            {
                return this.Equals(obj as VariantArrayKey);
            }

            public override int GetHashCode()
            {
                return this.hashCode;
            }
        }

        /// <summary>
        /// Returns a function from a context to its group contexts. A null definition yields the
        /// context itself as the only result. An empty expression list yields either one fork
        /// holding all children (when handleEmptyGroups is set) or one fork per child. Otherwise
        /// children are grouped by the compiled expressions.
        /// </summary>
        public static ContextSelector MakeFn(DataSet dataSet, Group def, bool handleEmptyGroups = false)
        {
            GroupBuilder.GroupEvaluator a = new GroupBuilder.GroupEvaluator();

            if (def == null)
            {
                // The delegate is created on the first call and stored in a static field, so later
                // calls return the same instance.
                return GroupBuilder.GroupDelegates.EmptyGroupFn
                       ?? (GroupBuilder.GroupDelegates.EmptyGroupFn = new ContextSelector(GroupBuilder.GroupDelegates.Instance.SingleContext));
            }

            if (def.GroupExpressions.Length == 0)
            {
                if (handleEmptyGroups)
                {
                    return GroupBuilder.GroupDelegates.EmptyGroupHandlingFn
                           ?? (GroupBuilder.GroupDelegates.EmptyGroupHandlingFn = new ContextSelector(GroupBuilder.GroupDelegates.Instance.ForkChildren));
                }
                else
                {
                    return GroupBuilder.GroupDelegates.GroupFn
                           ?? (GroupBuilder.GroupDelegates.GroupFn = new ContextSelector(GroupBuilder.GroupDelegates.Instance.ChildrenFork));
                }
            }

            // Expressions are compiled once here against the data set, not per row; the evaluator
            // keeps the compiled functions for every later call.
            var cc = CompileContextFactory.MakeCompileContext(dataSet);
            a.fields = ArrayConverter.ConvertArray<ExpressionInfo, CompileContext, EvalFn>(
                def.GroupExpressions,
                cc,
                Eval.Compile);

            return new ContextSelector(a.Evaluate);
        }

        [Serializable]
        private sealed class GroupDelegates
        {
            internal static ContextSelector EmptyGroupFn;
            internal static ContextSelector EmptyGroupHandlingFn;
            internal static ContextSelector GroupFn;

            internal static readonly GroupBuilder.GroupDelegates Instance = new GroupBuilder.GroupDelegates();

            internal IEnumerable<QueryContext> SingleContext(QueryContext a)
            {
                return new SingleContextSequence<QueryContext>(a);
            }

            internal IEnumerable<QueryContext> ForkChildren(QueryContext a)
            {
                // Any context that is not a ListContext throws ArgumentOutOfRangeException, as in
                // ChildrenFork and GroupEvaluator.Evaluate.
                ListContext b = a as ListContext;
                if (b == null)
                {
                    throw new ArgumentOutOfRangeException("ctx", "IListContext expected.");
                }

                // All children go into one forked list, so the result is exactly one group even
                // when the list has no children.
                IEnumerable<QueryContext> c = new SingleContextSequence<QueryContext>(b.Fork(b.Children));
                return c;
            }

            internal IEnumerable<QueryContext> ChildrenFork(QueryContext a)
            {
                GroupBuilder.ForkedListSource b = new GroupBuilder.ForkedListSource();
                b.source = a as ListContext;
                if (b.source == null)
                {
                    throw new ArgumentOutOfRangeException("ctx", "IListContext expected.");
                }

                // Each child becomes its own group: three children give three forked lists holding
                // one child each.
                return b.source.Children.Select(new Func<QueryContext, QueryContext>(b.ForkWith));
            }

            internal Variant EvdraroZant(EvalFn a, QueryContext b)
            {
                Variant c = a.Invoke(b);
                // An error result stops grouping with an exception built from the failing value,
                // so error values never become keys.
                if (!c.IsError)
                {
                    return c;
                }
                else
                {
                    throw InvalidVariantOperationException.CreateForGrouping(c);
                }
            }

            internal GroupItem<KeyedValues<QueryContext, Variant[]>, object> ToKeyed(KeyedValues<QueryContext, Variant[]> a)
            {
                // A single expression uses the plain object from ToObject as its key, so GroupBy
                // compares it with that object's own equality. Two or more expressions use
                // VariantArrayKey for element-wise comparison.
                return new GroupItem<KeyedValues<QueryContext, Variant[]>, object>(
                    a,
                    a.vals.Length == 1
                    ? (object)a.vals[0].ToObject()
                    : new GroupBuilder.VariantArrayKey(a.vals));
            }

            internal object GetKey(GroupItem<KeyedValues<QueryContext, Variant[]>, object> a)
            {
                return a.key;
            }

            internal QueryContext GetItem(GroupItem<KeyedValues<QueryContext, Variant[]>, object> a)
            {
                return a.sq().tx;
            }

            internal IEnumerable<QueryContext> SelectGroup(IGrouping<object, QueryContext> a)
            {
                return a.Select(
                    ForkSelector
                    ?? (ForkSelector = new Func<QueryContext, QueryContext>(Instance.ForkIfNeeded)));
            }

            internal QueryContext ForkIfNeeded(QueryContext a)
            {
                // Forkable members are replaced by a forked context; any other context passes
                // through unchanged.
                QueryContext.ForkableContext b = a as QueryContext.ForkableContext;
                if (b == null)
                {
                    return a;
                }

                return b.Fork();
            }

            /// <summary>
            /// Cached delegates shared by all evaluators, each assigned on first use by the ??
            /// pattern at its call site.
            /// </summary>
            internal static Func<EvalFn, QueryContext, Variant> EvalDelegate;

            internal static Func<KeyedValues<QueryContext, Variant[]>, GroupItem<KeyedValues<QueryContext, Variant[]>, object>> KeyProjector;

            internal static Func<GroupItem<KeyedValues<QueryContext, Variant[]>, object>, object> KeySelector;

            internal static Func<GroupItem<KeyedValues<QueryContext, Variant[]>, object>, QueryContext> ItemSelector;

            internal static Func<QueryContext, QueryContext> ForkSelector;

            internal static Func<IGrouping<object, QueryContext>, IEnumerable<QueryContext>> GroupSelector;
        }

        private sealed class GroupEvaluator
        {
            /// <summary>
            /// Compiled group expressions, set by MakeFn before Evaluate is used; their order fixes
            /// the order of values in each key.
            /// </summary>
            public EvalFn[] fields;

            /// <summary>
            /// Bound to this evaluator's fields, so it is cached per instance rather than in the
            /// shared static fields.
            /// </summary>
            public Func<QueryContext, KeyedValues<QueryContext, Variant[]>> KeyedSelector;

            internal IEnumerable<QueryContext> Evaluate(QueryContext a)
            {
                GroupBuilder.ListSource b = new GroupBuilder.ListSource();
                b.list = a as ListContext;
                if (b.list == null)
                {
                    throw new ArgumentOutOfRangeException("ctx", "IListContext expected but was " + a.GetType().Name);
                }

                // For each child, the keys are evaluated and wrapped in a key object. Children are
                // grouped by that key, and members are forked where needed. Each group is then
                // forked into a list from the parent. GroupBy returns groups in the order their
                // keys first appear and keeps child order inside each group; for example, children
                // keyed A, B, A give groups [1st, 3rd] then [2nd].
                return
                    b.list.Children.Select(KeyedSelector
                                           ?? (KeyedSelector = new Func<QueryContext, KeyedValues<QueryContext, Variant[]>>(
                                               ToKeyedValues))).Select(
                        GroupBuilder.GroupDelegates.KeyProjector
                        ?? (GroupBuilder.GroupDelegates.KeyProjector = new Func<KeyedValues<QueryContext, Variant[]>, GroupItem<KeyedValues<QueryContext, Variant[]>, object>>(
                            GroupBuilder.GroupDelegates.Instance.ToKeyed))).GroupBy(
                        GroupBuilder.GroupDelegates.KeySelector
                        ?? (GroupBuilder.GroupDelegates.KeySelector = new Func<GroupItem<KeyedValues<QueryContext, Variant[]>, object>, object>(
                            GroupBuilder.GroupDelegates.Instance.GetKey)),
                        GroupBuilder.GroupDelegates.ItemSelector
                        ?? (GroupBuilder.GroupDelegates.ItemSelector = new Func<GroupItem<KeyedValues<QueryContext, Variant[]>, object>, QueryContext>(
                            GroupBuilder.GroupDelegates.Instance.GetItem))).Select(GroupBuilder.GroupDelegates.GroupSelector
                                                    ?? (GroupBuilder.GroupDelegates.GroupSelector = new Func<IGrouping<object, QueryContext>, IEnumerable
                                                        <QueryContext>>(
                                                        GroupBuilder.GroupDelegates.Instance.SelectGroup))).Select(
                        new Func<IEnumerable<QueryContext>, QueryContext>(b.ForkWithSequence));
            }

            internal KeyedValues<QueryContext, Variant[]> ToKeyedValues(QueryContext a)
            {
                // Evaluates every compiled field against the child, producing one Variant per
                // group expression in field order.
                return new KeyedValues<QueryContext, Variant[]>(
                    a,
                    ArrayConverter.ConvertArray<EvalFn, QueryContext, Variant>(
                        fields,
                        a,
                        GroupBuilder.GroupDelegates.EvalDelegate
                        ?? (GroupBuilder.GroupDelegates.EvalDelegate = new Func<EvalFn, QueryContext, Variant>(
                            GroupBuilder.GroupDelegates.Instance
                                .EvdraroZant))));
            }
        }

        private sealed class ForkedListSource
        {
            public ListContext source;

            internal QueryContext ForkWith(QueryContext a)
            {
                // Each call makes a new fork of the source list that holds only the given child.
                return this.source.Fork(new SingleContextSequence<QueryContext>(a));
            }
        }

        private sealed class ListSource
        {
            public ListContext list;

            /// <summary>
            /// Turns one group's members into a new list context forked from the original list.
            /// </summary>
            internal QueryContext ForkWithSequence(IEnumerable<QueryContext> a)
            {
                return this.list.Fork(a);
            }
        }
    }
}
