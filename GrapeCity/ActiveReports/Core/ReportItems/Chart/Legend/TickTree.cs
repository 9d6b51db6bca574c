/*
 * Stores ticks in a tree keyed by `ChartValue` paths under a root whose key list is empty.
 * `_insert` walks the path one key at a time, reusing matching children and creating missing ones,
 * then sets the reached node's range around the tick value. Post-order traversal includes the root
 * at depth 0, while DFS starts from the root's children.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TickTree : ISortedTree
    {
        private readonly ITreeNodeRange _root;

        public TickTree() : base()
        {
            _root = new TickNode(new List<ChartValue>());
        }

        public void _insert(double a, List<ChartValue> b)
        {
            // An empty key list inserts nothing.
            if (b.Count != 0)
            {
                TickNode c = FindOrCreateNode(b, _root);
                if (c != null)
                {
                    // The range spans the same embedded amount on either side of the tick value
                    // `a`.
                    c._range.Minimum = a - EmbeddedArrays.GetDouble(27);
                    c._range.Maximum = a + EmbeddedArrays.GetDouble(27);
                }
            }
        }

        /// <summary>
        /// Example: inserting [A, B] into an empty tree finds no child matching A, so it creates
        /// [A] under `b`. It then recurses with [B] and creates [A, B], returning it because only
        /// one key remained. A child matches when its last key equals the first remaining key under
        /// the data value comparer.
        /// </summary>
        private TickNode FindOrCreateNode(List<ChartValue> a, ITreeNodeRange b)
        {
            foreach (ITreeNodeRange c in b._getChildren())
            {
                if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(ArrayExtensions.Get<ChartValue>(a, 0), ArrayExtensions.Get<ChartValue>(c.Keys, c.Keys.Count - 1)))
                {
                    return FindOrCreateNode(ArrayExtensions.slice<ChartValue>(a, 1), c);
                }
            }

            if (a.Count > 0)
            {
                // Each new node's keys are its parent's keys plus one, so its last key tells it
                // apart from its siblings.
                TickNode f = new TickNode(ArrayExtensions.concat<ChartValue>(b.Keys, new ChartValue[] { ArrayExtensions.Get<ChartValue>(a, 0) }));
                f._setParent(b);
                return a.Count == 1 ? f : FindOrCreateNode(ArrayExtensions.slice<ChartValue>(a, 1), f);
            }

            return null;
        }

        public void _traversePostOrder(TreeNodeAction<ITreeNodeRange> a)
        {
            VisitPostOrder(_root, a);
        }

        /// <summary>
        /// Children are visited before their parent, and `c` carries the depth: 0 for the root, 1
        /// for its children.
        /// </summary>
        private void VisitPostOrder(ITreeNodeRange a, TreeNodeAction<ITreeNodeRange> b, int c = 0)
        {
            foreach (ITreeNodeRange d in a._getChildren())
            {
                VisitPostOrder(d, b, c + 1);
            }

            b.Invoke(a, c);
        }

        public void _traverseDFS(TreeNodeAction<ITreeNodeRange> a)
        {
            TreeTraversal._traverseDFS<ITreeNodeRange>(_root._getChildren(), a, 0);
        }
    }
}
