/*
 * Flags axis ticks and labels as interval-hidden so that only every n-th one stays visible. Items
 * are filtered by their position in the list. For labels that form a tree, the flags then spread
 * upward one level at a time, where a parent is flagged when its first listed child is. Only items
 * that are HideableTickView receive the flag, and flags are only set here, never cleared.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AxisHidingHelper
    {
        /// <summary>
        /// Position 0 is always kept for a nonzero interval: with interval 3, positions 1, 2, 4 and
        /// 5 are flagged while 0 and 3 stay. A zero interval makes index % interval NaN, which is
        /// unequal to 0, so every item is flagged, including the first.
        /// </summary>
        public static void _hideAxisTicks(System.Collections.Generic.List<IRotateLineProvider> ticks, double interval)
        {
            for (int index = 0; index < ticks.Count; index += 1)
            {
                if (index % interval != 0)
                {
                    IRotateLineProvider tick = ArrayExtensions.Get<IRotateLineProvider>(ticks, index);
                    if (tick is HideableTickView)
                    {
                        (tick as HideableTickView)._intervalHidden = true;
                        continue;
                    }
                }
            }
        }
        public static void _hideAxisLabels(System.Collections.Generic.List<IAxisPart> labels, double interval)
        {
            // The interval pass must come before the tree pass, because parent decisions read the
            // flags already set on the children.
            HideLabelsOffInterval(labels, interval);
            System.Collections.Generic.List<ITreeLevelNode> levelNodes = new System.Collections.Generic.List<ITreeLevelNode>();
            foreach (IAxisPart label in labels)
            {
                // Only labels that are tree nodes take part in the upward pass; other labels keep
                // just their interval flag.
                if (label is ITreeLevelNode)
                {
                    ArrayExtensions.Append<ITreeLevelNode>(levelNodes, new ITreeLevelNode[]
                    {
                        label as ITreeLevelNode
                    });
                }
            }
            HideParentLabels(levelNodes);
        }
        private static void HideLabelsOffInterval(System.Collections.Generic.List<IAxisPart> labels, double interval)
        {
            for (int index = 0; index < labels.Count; index += 1)
            {
                if (index % interval != 0)
                {
                    IAxisPart label = ArrayExtensions.Get<IAxisPart>(labels, index);
                    if (label is HideableTickView)
                    {
                        (label as HideableTickView)._intervalHidden = true;
                        continue;
                    }
                }
            }
        }
        /// <summary>
        /// Each call handles one tree level and recurses on the parents it collected, stopping when
        /// a level yields no parents. Only the first child in each run of consecutive nodes sharing
        /// a parent decides that parent. For example, with children A1 and A2 under A, where A1 is
        /// visible and A2 is flagged, A stays visible. A parent that reappears after a different
        /// parent is collected again.
        /// </summary>
        private static void HideParentLabels(System.Collections.Generic.List<ITreeLevelNode> nodes)
        {
            if (nodes.Count == 0)
            {
                return;
            }
            System.Collections.Generic.List<ITreeLevelNode> parents = new System.Collections.Generic.List<ITreeLevelNode>();
            ITreeLevelNode lastParent = null;
            foreach (ITreeLevelNode node in nodes)
            {
                ITreeLevelNode parent = node._getParent();
                if (parent != null && parent != lastParent)
                {
                    if (parent is HideableTickView)
                    {
                        if (node is HideableTickView)
                        {
                            if ((node as HideableTickView)._intervalHidden)
                            {
                                (parent as HideableTickView)._intervalHidden = true;
                            }
                        }
                    }
                    ArrayExtensions.Append<ITreeLevelNode>(parents, new ITreeLevelNode[]
                    {
                        parent
                    });
                    lastParent = parent;
                }
            }
            HideParentLabels(parents);
        }
    }
}
