/*
 * Gives the leaf nodes of a tree integer ids in the order they are enumerated, computed lazily.
 * GetLeafsFn builds a thread-safe lazy, memoized leaf sequence. MakeIdFn returns a resolver that
 * walks that sequence only as far as a lookup needs, recording each leaf's position keyed by
 * reference identity.
 */
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using GrapeCity.Enterprise.Data.DataEngine.DataProcessing;
using GrapeCity.Enterprise.Data.DataEngine.Extensions;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    internal static class LeafIdentity
    {
        public static Lazy<IEnumerable<T>> GetLeafsFn<T>(
            Func<IEnumerable<T>> getRoots,
            Func<T, bool> isLeaf,
            Func<T, IEnumerable<T>> getChildren,
            bool leavesFirst = false
        ) =>
            new(
                () =>
                    getRoots().CollectLeafNodes(isLeaf, getChildren, leavesFirst).Memoize(),
                true
            );

        public static MemberIdResolver<T> MakeIdFn<T>(Lazy<IEnumerable<T>> getLeafMembers) where T : class
        {
            // One enumerator is shared by every call, so each lookup resumes the walk where the
            // previous one stopped instead of restarting.
            Lazy<IEnumerator<T>> iteratorCreator = new(() => getLeafMembers.Value.GetEnumerator(), true);
            ConcurrentDictionary<T, int> map = new(ReferenceIdentityComparer<T>.Instance);
            object lockObj = new();
            return a =>
            {
                if (map.TryGetValue(a, out var r))
                {
                    return r;
                }

                lock (lockObj)
                {
                    // Checks again under the lock because another thread may have indexed this
                    // member while this one waited.
                    if (map.TryGetValue(a, out r))
                    {
                        return r;
                    }

                    IEnumerator<T> iterator = iteratorCreator.Value;
                    while (iterator.MoveNext())
                    {
                        T val = iterator.Current;
                        // Ids follow visiting order: the first new leaf gets 0 and the second gets
                        // 1, because the map grows by one entry per new leaf.
                        int id = map.Count;
                        map[val] = id;
                        if (object.ReferenceEquals(val, a))
                        {
                            return id;
                        }
                    }

                    // Reached when the member is not among the leaves.
                    throw new InvalidOperationException("Bad code path");
                }
            };
        }

        public delegate int MemberIdResolver<T>(T member);

        private sealed class ReferenceIdentityComparer<T0> : IEqualityComparer<T0> where T0 : class
        {
            public static readonly IEqualityComparer<T0> Instance = new ReferenceIdentityComparer<T0>();

            public bool Equals(T0 x, T0 y) =>
                ReferenceEquals(x, y);

            public int GetHashCode(T0 obj) =>
                obj.GetHashCode();
        }
    }
}
