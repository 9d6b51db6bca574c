/*
 * Generic walks over forests of ITreeNode items: depth-first and breadth-first visits, a top-down
 * fold that hands a derived value from parent to children, and a depth-first search. Each walk
 * reads children through _getChildren. None tracks visited nodes, so a child list must not lead
 * back to an ancestor.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TreeTraversal
  {
    /// <summary>
    /// Pre-order: a node's action runs before its children's, and each level adds a looked-up step
    /// to depth. For roots A (children B, C) and D, the order is A, B, C, D.
    /// </summary>
    public static void _traverseDFS<T>(System.Collections.Generic.List<T> nodes, TreeNodeAction<T> action, int depth = 0) where T : ITreeNode<T>
    {
        using (System.Collections.Generic.List<T>.Enumerator enumerator = nodes.GetEnumerator())
        {
          while (enumerator.MoveNext())
          {
            T node = enumerator.Current;
            action(node, depth);
            TreeTraversal._traverseDFS<T>(node._getChildren(), action, depth + EmbeddedArrays.GetInt(1));
          }
        }
    }

    public static void _traverseBFS<T>(System.Collections.Generic.List<T> nodes, TreeNodeAction<T> action) where T : ITreeNode<T>
    {
        // t acts as a queue: the roots are copied in, nodes are taken from the front and their
        // children are appended at the back.
        System.Collections.Generic.List<T> t = new System.Collections.Generic.List<T>();
        using (System.Collections.Generic.List<T>.Enumerator enumerator = nodes.GetEnumerator())
        {
          while (enumerator.MoveNext())
          {
            T current = enumerator.Current;
            ArrayExtensions.Append<T>(t, new T[1]
            {
              current
            });
          }
        }
        int num = EmbeddedArrays.GetInt(0);
        while (t.Count > EmbeddedArrays.GetInt(0))
        {
          // Snapshotting the count fixes how many nodes belong to the current level. Children
          // appended during the pass wait for the next pass and get the next level number, so the
          // same forest visits A, D, B, C.
          int count = t.Count;
          for (int index = EmbeddedArrays.GetInt(0); index < count; index = index + EmbeddedArrays.GetInt(1))
          {
            T node = ArrayExtensions.shift<T>(t);
            action(node, num);
            using (System.Collections.Generic.List<T>.Enumerator enumerator = node._getChildren().GetEnumerator())
            {
              while (enumerator.MoveNext())
              {
                T current = enumerator.Current;
                ArrayExtensions.Append<T>(t, new T[1]
                {
                  current
                });
              }
            }
          }
          num += EmbeddedArrays.GetInt(1);
        }
    }

    public static void _traverseGrouping<N, T>(System.Collections.Generic.List<T> nodes, N parent, int depth, TreeNodeSelector<N, T> selector) where T : ITreeNode<T>
    {
        using (System.Collections.Generic.List<T>.Enumerator enumerator = nodes.GetEnumerator())
        {
          while (enumerator.MoveNext())
          {
            T current = enumerator.Current;
            // The selector's result for a node becomes the parent argument for that node's
            // children, so values flow down each branch independently.
            N from = selector(parent, current, depth);
            TreeTraversal._traverseGrouping<N, T>(current._getChildren(), from, depth + EmbeddedArrays.GetInt(1), selector);
          }
        }
    }

    /// <summary>
    /// Searches in the same pre-order as _traverseDFS and returns the first node the predicate
    /// accepts, or default(T) when none does.
    /// </summary>
    public static T FindNode<T>(System.Collections.Generic.List<T> nodes, TreeNodePredicate<T> predicate, int depth = 0) where T : ITreeNode<T>
    {
        using (System.Collections.Generic.List<T>.Enumerator enumerator = nodes.GetEnumerator())
        {
          while (enumerator.MoveNext())
          {
            T current = enumerator.Current;
            if (predicate(current, depth))
              return current;
            T obj = TreeTraversal.FindNode<T>(current._getChildren(), predicate, depth + EmbeddedArrays.GetInt(1));
            if ((object) obj != null)
              return obj;
          }
        }
        return default (T);
    }
  }
}
