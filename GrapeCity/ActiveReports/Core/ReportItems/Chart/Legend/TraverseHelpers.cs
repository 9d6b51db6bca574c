using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Represents a tool class for traverse.
  /// </summary>
  internal class TraverseHelpers
  {
    /// <summary>
    /// Traverse with context which items is array.
    /// </summary>
    /// <typeparam name="TItem">
    /// The item type.
    /// </typeparam>
    /// <typeparam name="TArrayElement">
    /// The array item type.
    /// </typeparam>
    /// <typeparam name="TContext">
    /// The context type.
    /// </typeparam>
    /// <param name="func">
    /// The func to call.
    /// </param>
    /// <param name="items">
    /// The items.
    /// </param>
    /// <param name="context">
    /// The context.
    /// </param>
    /// <param name="reverse">
    /// (default <c>false</c>)
    /// <c>true</c> count from the end of the items; <c>false</c> count from the beginning of the items otherwise.
    /// </param>
    public static void _traverseArrayWithTraverseContext<TItem, TArrayElement, TContext>(Handler2<TItem, TContext> func, System.Collections.Generic.List<TArrayElement> items, TContext context, bool reverse = false) where TArrayElement : TItem where TContext : IHitItem
    {
      using (var enumerator = (reverse ? ArrayExtensions.reverse<TArrayElement>(ArrayExtensions.slice<TArrayElement>(items)) : items).GetEnumerator())
      {
        while (enumerator.MoveNext())
        {
          var item = enumerator.Current;
          if(context !=null)
          {
            if (context._cancel)
              return;
          }
          func((TItem)((object)item), context);
        }
      }
    }

    /// <summary>
    /// Traverse with context which items is array by index.
    /// </summary>
    /// <typeparam name="TItem">
    /// The item type.
    /// </typeparam>
    /// <typeparam name="TArrayElement">
    /// The array item type.
    /// </typeparam>
    /// <typeparam name="TContext">
    /// The context type.
    /// </typeparam>
    /// <param name="func">
    /// The func to call.
    /// </param>
    /// <param name="items">
    /// The items.
    /// </param>
    /// <param name="context">
    /// The context.
    /// </param>
    public static void _traverseArrayWithTraverseContextAndIndex<TItem, TArrayElement, TContext>(Handler3<TItem, TContext> func, System.Collections.Generic.List<TArrayElement> items, TContext context) where TArrayElement : TItem where TContext : IHitItem
    {
      int count = items.Count;
      for (int index = EmbeddedArrays.GetInt(0); index < count; index += EmbeddedArrays.GetInt(1))
      {
        if (context != null)
        {
          if (context._cancel)
            return;
        }
        func((TItem)((object)ArrayExtensions.Get<TArrayElement>(items, index)), context, index);
      }
    }
  }
}
