/*
 * Extension methods that give List<T> and T[] array operations in the style of JavaScript's Array
 * methods, mostly by handing off to List<T>, LINQ or Array. Some overloads return a new list and
 * leave the receiver as it was: concat, filter, slice and Map. Others change the receiver in
 * place: reverse, shift, splice, unshift, setLength, SortWith, Append and RemoveLast. Negative
 * positions in slice and splice count back from the end and are clamped to the list bounds. Most
 * reduce overloads take a null initial value to mean that none was given.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  // Extend List
  internal static partial class ArrayExtensions
  {

    /// <summary>
    /// Returns a shallow copy, because it concatenates with an empty list; the receiver is
    /// unchanged.
    /// </summary>
    public static List<T> concat<T>(this List<T> a)
    {
      return a.concat(new List<T>());
    }

    /// <summary>
    /// Turns the params array into a list and appends it in a new list, so [1,2].concat(3,4) gives
    /// [1,2,3,4].
    /// </summary>
    public static List<T> concat<T>(this List<T> a, params T[] b)
    {
      return a.concat(b.ToList());
    }

    public static List<T> concat<T>(this List<T> a, params List<T>[] b)
    {
      // Flattens every argument list, in argument order, into one list and then appends that list
      // once.
      var c = new List<T>();
      for (var d = 0; d < b.Length; d++)
      {
        var e = b[d];
        c.AddRange(e);
      }
      return a.concat(c);
    }

    public static List<T> concat<T>(
      this List<T> a,
      List<T> b
    )
    {
      // Copies a first so the result never aliases either input.
      var arr = new List<T>(a);
      arr.AddRange(b);
      return arr;
    }

    public static bool every<T>(
      this List<T> a,
      Func<T, bool> b
    )
    {
      return a.All(b);
    }

    /// <summary>
    /// Stops at the first element whose predicate returns false; an empty list yields true.
    /// </summary>
    public static bool every<T>(
      this List<T> a,
      Func<T, int, bool> b
    )
    {
      for (int i = 0, n = a.Count; i < n; ++i)
      {
        if (!b(a[i], i))
        {
          return false;
        }
      }
      return true;
    }

    /// <summary>
    /// Same short-circuit for arrays; an empty array yields true.
    /// </summary>
    public static bool every<T>(
      this T[] a,
      Func<T, bool> b
    )
    {
      foreach (T i in a)
      {
        if (!b(i))
        {
          return false;
        }
      }
      return true;
    }


    public static bool every<T>(
      this T[] a,
      Func<T, int, bool> b
    )
    {
      for (int i = 0, n = a.Length; i < n; ++i)
      {
        if (!b(a[i], i))
        {
          return false;
        }
      }
      return true;
    }

    public static List<T> filter<T>(
      this List<T> a,
      Func<T, bool> b
    )
    {
      return new List<T>(a.Where(b));
    }

    /// <summary>
    /// LINQ's indexed Where passes each element's zero-based position as the second argument.
    /// </summary>
    public static List<T> filter<T>(
      this List<T> a,
      Func<T, int, bool> b
    )
    {
      return new List<T>(a.Where(b));
    }

    public static List<T> filter<T>(
      this T[] a,
      Func<T, bool> b
    )
    {
      return new List<T>(a.Where(b));
    }

    /// <summary>
    /// Inside this class a.Find(b) binds to the List&lt;T&gt;.Find instance method, not back to
    /// this extension, so there is no recursion; it returns default(T) when nothing matches.
    /// </summary>
    public static T Find<T>(
      this List<T> a,
      Predicate<T> b
    )
    {
      return a.Find(b);
    }

    public static int findIndex<T>(
      this List<T> a,
      Predicate<T> b
    )
    {
      // Returns -1 when no element matches.
      return a.FindIndex(b);
    }

    public static void forEach<T>(
      this List<T> a,
      Action<T> b
    )
    {
      a.ForEach(b);
    }

    /// <summary>
    /// Count is read again on every pass, so elements the callback appends are also visited.
    /// </summary>
    public static void forEach<T>(
      this List<T> a,
      Action<T, int> b
    )
    {
      var i = 0;
      while (i < a.Count)
      {
        b(a[i], i);
        i++;
      }
    }


    public static bool includes<T>(
      this List<T> a,
      T b
    )
    {
      return a.Contains(b);
    }

    public static bool includes<T>(
      this List<T> a,
      T b,
      int c
    )
    {
      // c is the position the search starts from; List.IndexOf throws if c is greater than Count.
      return a.IndexOf(b, c) >= 0;
    }

    public static int indexOf<T>(
      this List<T> a,
      T b
    )
    {
      // Starts the search at position 0 through the overload below; it returns -1 when the value
      // is absent.
      return a.indexOf(b, 0);
    }

    public static int indexOf<T>(
      this List<T> a,
      T b,
      int c
    )
    {
      return a.IndexOf(b, c);
    }

    public static int indexOf<T>(
      this T[] a,
      T b
    )
    {
      return a.indexOf(b, 0);
    }

    public static int indexOf<T>(
      this T[] a,
      T b,
      int c
    )
    {
      return Array.IndexOf(a, b, c);
    }

    public static string Join<T>(
      this List<T> a
    )
    {
      // Uses a comma separator by default, the same as toString.
      return a.Join(",");
    }

    public static string Join<T>(
      this List<T> a,
      string b
    )
    {
      return string.Join(b, ToStringList(a));
    }

    public static int lastIndexOf<T>(
      this List<T> a,
      T b
    )
    {
      // Searches backward starting from the last element.
      return a.lastIndexOf(b, a.Count - 1);
    }

    public static int lastIndexOf<T>(
      this List<T> a,
      T b,
      int c
    )
    {
      return a.LastIndexOf(b, c);
    }

    /// <summary>
    /// The result type U comes first, so explicit calls are written Map&lt;U, T&gt;; the output has
    /// the same length and order as the input.
    /// </summary>
    public static List<U> Map<U, T>(
      this List<T> a,
      Func<T, U> b
    )
    {
      var arr = new List<U>();
      foreach (var v in a)
      {
        arr.Add(b(v));
      }
      return arr;
    }

    public static List<U> Map<U, T>(
      this List<T> a,
      Func<T, int, U> b
    )
    {
      var arr = new List<U>();
      for (var i = 0; i < a.Count; i++)
      {
        arr.Add(b(a[i], i));
      }
      return arr;
    }

    public static List<U> Map<U, T>(
      this T[] a,
      Func<T, U> b
    )
    {
      var arr = new List<U>();
      foreach (var v in a)
      {
        arr.Add(b(v));
      }
      return arr;
    }

    public static List<U> Map<U, T>(
      this T[] a,
      Func<T, int, U> b
    )
    {
      var arr = new List<U>();
      for (var i = 0; i < a.Length; i++)
      {
        arr.Add(b(a[i], i));
      }
      return arr;
    }

    /// <summary>
    /// On an empty list this returns default(T) instead of throwing, so the result alone can't tell
    /// an empty list from a stored default value.
    /// </summary>
    public static T RemoveLast<T>(
      this List<T> a
    )
    {
      var idx = a.Count - 1;
      T res = default(T);
      if (idx >= 0)
      {
        res = a[idx];
        a.RemoveAt(idx);
      }
      return res;
    }

    public static int Append<T>(
      this List<T> a,
      params T[] b
    )
    {
      // An explicit null for the params array adds one default(T) element; in every case the new
      // Count is returned.
      if (b == null)
      {
        a.Add(default(T));
      }
      else
      {
        a.AddRange(b);
      }
      return a.Count;
    }
    

    
    public static T reduce<T>(
      this List<T> a,
      Func<T, T, T> b,
      T initialValue = default(T)
    )
    {
      return a.__reduce<T, T>(b, initialValue);
    }

    public static T1 reduce<T1, T>(
      this List<T> a,
      Func<T1, T, T1> b,
      T1 initialValue = default(T1)
    )
    {
      return a.__reduce<T1, T>(b, initialValue);
    }

    /// <summary>
    /// A null initialValue means that none was given: the fold is seeded with arr[0] and starts at
    /// index 1. For a non-nullable T0 the seed is never null, so default(T0) is a real seed;
    /// summing [1,2,3] as ints gives 0+1+2+3=6, and an empty list returns 0.
    /// </summary>
    static T0 __reduce<T0, T1>(
      this List<T1> a,
      Func<T0, T1, T0> b,
      T0 initialValue = default(T0)
    )
    {
      List<T1> arr = a;
      if (initialValue == null)
      {
        if (arr.Count == 0)
        {
          throw new InvalidOperationException("Array length must be greater than 0 if no initial value is given");
        }
      }
      int i = 0;
      if (initialValue == null && arr.Count > 0)
      {
        // arr[0] is used as it is when its runtime type fits T0; otherwise Convert.ChangeType
        // converts it.
        if (typeof(T0).IsAssignableFrom(
              arr[0].GetType()
            ))
        {
          initialValue = (T0)(object)arr[0];
        }
        else
        {
          initialValue = (T0)Convert.ChangeType(arr[0], typeof(T0));
        }
        i += 1;
      }
      T0 tmp = initialValue;
      for (; i < arr.Count; i++)
      {
        tmp = b(tmp, arr[i]);
      }
      return tmp;
    }

    /// <summary>
    /// When seeded from arr[0], the callback's first call receives index 1.
    /// </summary>
    public static T reduce<T>(
      this List<T> a,
      Func<T, T, int, T> b,
      T initialValue = default(T)
    )
    {
      var arr = a;
      if (initialValue == null)
      {
        if (arr.Count == 0)
        {
          throw new InvalidOperationException("Array length must be greater than 0 if no initial value is given");
        }
      }
      var i = 0;
      if (initialValue == null)
      {
        if (arr.Count > 0)
        {
          initialValue = arr[0];
          i += 1;
        }
      }
      var value = initialValue;
      for (; i < arr.Count; i++)
      {
        value = b(value, arr[i], i);
      }
      return value;
    }

    /// <summary>
    /// This overload never seeds from an element: a null seed only has to pass the empty-list
    /// check, and folding then starts from that null at index 0.
    /// </summary>
    public static U reduce<U, T>(
      this List<T> a,
      Func<U, T, int, U> b,
      U initialValue = default(U)
    )
    {
      var arr = a;
      if (initialValue == null)
      {
        if (arr.Count == 0)
        {
          throw new InvalidOperationException("Array length must be greater than 0 if no initial value is given");
        }
      }
      var value = initialValue;
      for (var i = 0; i < arr.Count; i++)
      {
        value = b(value, arr[i], i);
      }
      return value;
    }

    public static T reduceRight<T>(
      this List<T> a,
      Func<T, T, T> b,
      T initialValue = default(T)
    )
    {
      var arr = a;
      if (initialValue == null)
      {
        if (arr.Count == 0)
        {
          throw new InvalidOperationException("Array length must be greater than 0 if no initial value is given");
        }
      }
      // Folds from last to first. Without a seed, the last element becomes the seed, so
      // ["a","b","c"] with string concatenation gives "c", then "cb", then "cba".
      var i = arr.Count - 1;
      if (initialValue == null)
      {
        if (arr.Count > 0)
        {
          initialValue = arr[arr.Count - 1];
          i -= 1;
        }
      }
      var value = initialValue;
      for (; i >= 0; i--)
      {
        value = b(value, arr[i]);
      }
      return value;
    }
    
    public static T reduceRight<T>(
      this List<T> a,
      Func<T, T, int, T> b,
      T initialValue = default(T)
    )
    {
      var arr = a;
      if (initialValue == null)
      {
        if (arr.Count == 0)
        {
          throw new InvalidOperationException("Array length must be greater than 0 if no initial value is given");
        }
      }
      // Same right-to-left fold; the indexes passed to the callback count down from Count-2 when
      // seeded from the last element.
      var i = arr.Count - 1;
      if (initialValue == null)
      {
        if (arr.Count > 0)
        {
          initialValue = arr[arr.Count - 1];
          i -= 1;
        }
      }
      var value = initialValue;
      for (; i >= 0; i--)
      {
        value = b(value, arr[i], i);
      }
      return value;
    }

    public static U reduceRight<U, T>(
      this List<T> a,
      Func<U, T, int, U> b,
      U initialValue = default(U)
    )
    {
      var arr = a;
      if (initialValue == null)
      {
        if (arr.Count == 0)
        {
          throw new InvalidOperationException("Array length must be greater than 0 if no initial value is given");
        }
      }
      // Like the forward indexed overload, a missing seed is passed to the callback as null at
      // index Count-1.
      var value = initialValue;
      for (var i = arr.Count - 1; i >= 0; i--)
      {
        value = b(value, arr[i], i);
      }
      return value;
    }

    public static List<T> reverse<T>(
      this List<T> a
    )
    {
      // Reverses in place and returns the same instance, not a copy.
      a.Reverse();
      return a;
    }

    public static T shift<T>(
      this List<T> a
    )
    {
      // Returns default(T) for an empty list; otherwise it removes and returns the first element,
      // which shifts all the others down.
      if (a.Count == 0)
      {
        return default(T);
      }
      var res = a[0];
      a.RemoveAt(0);
      return res;
    }

    public static List<T> slice<T>(
      this List<T> a
    )
    {
      return a.slice(0, a.Count);
    }

    public static List<T> slice<T>(
      this List<T> a,
      int begin
    )
    {
      return a.slice(begin, a.Count);
    }

    public static List<T> slice<T>(
      this List<T> a,
      int begin,
      int end
    )
    {
      // For example, with Count 5, slice(-2, 10) sets begin to max(0, 5-2)=3 and end to min(10,
      // 5)=5, returning the items at positions 3 and 4. A begin past end yields an empty list
      // through the Math.Max(0, end-begin) length.
      var arr = a;
      if (begin < 0)
      {
        begin = Math.Max(0, arr.Count + begin);
      }
      begin = Math.Min(begin, arr.Count);
      if (end < 0)
      {
        end = Math.Max(0, arr.Count + end);
      }
      end = Math.Min(end, arr.Count);

      return arr.GetRange(begin, Math.Max(0, end - begin));
    }

    public static List<T> slice<T>(
      this T[] a
    )
    {
      return a.slice(0, a.Length);
    }

    public static List<T> slice<T>(
      this T[] a,
      int begin
    )
    {
      return a.slice(begin, a.Length);
    }

    public static List<T> slice<T>(
      this T[] a,
      int begin,
      int end
    )
    {
      // Copies the array to a list and then applies the same clamping.
      return a.ToList().slice(begin, end);
    }

    public static bool AnyMatches<T>(
      this List<T> a,
      Func<T, bool> b
    )
    {
      return a.Any(b);
    }

    public static bool AnyMatches<T>(
      this List<T> a,
      Func<T, int, bool> b
    )
    {
      // Stops at the first match; an empty list yields false.
      var arr = a;
      for (var i = 0; i < arr.Count; i++)
      {
        if (b(arr[i], i))
        {
          return true;
        }
      }
      return false;
    }

    public static List<T> SortWith<T>(
      this List<T> a,
      IComparer<T> b
    )
    {
      if (b == null)
      {
        throw new ArgumentNullException("compareFunction must not be null");
      }
      // Sorts the receiver in place and returns that same list.
      var sorter = new MergeSorter<T>(b);
      sorter.Sort(a);
      return a;
    }

    public static List<T> SortWith<T>(
      this List<T> a,
      Func<T, T, double> b
    )
    {
      // Wraps the numeric comparison delegate in a DelegateComparer and then sorts through the
      // IComparer overload.
      var comparer = new DelegateComparer<T>(b);
      return a.SortWith(comparer);
    }

    public static List<T> SortWith<T>(
      this List<T> a,
      Comparison<T> b
    )
    {
      var comparer = new DelegateComparer<T>(b);
      return a.SortWith(comparer);
    }

    public static List<T> splice<T>(
      this List<T> a,
      int? index,
      int? items = null,
      params T[] b
    )
    {
      // A null index means Count, which inserts at the end; a null item count removes everything
      // from the start position onward. For example, [a,b,c,d,e].splice(1, 2, x) leaves [a,x,d,e]
      // and returns [b,c].
      var arr = a;

      int startIndex;
      if (index == null)
      {
        startIndex = arr.Count;
      }
      else
      {
        startIndex = index.Value;
      }

      if (startIndex < 0)
      {
        startIndex = Math.Max(0, arr.Count + startIndex);
      }
      startIndex = Math.Min(startIndex, arr.Count);

      int removeIndex;
      if (items == null)
      {
        removeIndex = arr.Count;
      }
      else
      {
        removeIndex = items.Value;
      }
      removeIndex = Math.Max(0, removeIndex);
      // Clamps the removal count to the range [0, Count - startIndex], so GetRange and RemoveRange
      // stay in bounds.
      removeIndex = Math.Min(removeIndex, arr.Count - startIndex);

      // The removed items must be copied out before RemoveRange; the new items then go in at the
      // same start position.
      var removedArr = arr.GetRange(startIndex, removeIndex);
      arr.RemoveRange(startIndex, removeIndex);
      arr.InsertRange(startIndex, b);

      return removedArr;
    }

    public static int unshift<T>(
      this List<T> a,
      params T[] b
    )
    {
      // Inserts at the front in argument order and returns the new Count.
      a.InsertRange(0, b);
      return a.Count;
    }

    public static List<T> valueOf<T>(
      this List<T> a
    )
    {
      // Returns the receiver itself, not a copy.
      return a;
    }


    public static string toString<T>(
      this List<T> a
    )
    {
      return string.Join(",", ToStringList(a));
    }

    public static List<U> asArray<U>(
      this IList a
    ) 
    {
      // Returns the same instance when a is already a List<U>; otherwise Cast<U> builds a new list
      // and throws InvalidCastException on any element that isn't a U.
      var list = a as List<U>;
      if (list != null) return list;
      
      return a.Count == 0 ? new List<U>() : new List<U>(a.Cast<U>());
    }

    public static T[] toArray<T>(
      this List<T> a
    )
    {
      return a.ToArray();
    }
    
    public static U[] toArray<U, T>(
      this T[] a
    )
    {
      var length = a.Length;
      var castType = typeof(U);
      // An empty input always gives a fresh empty array.
      if (length == 0)
      {
        return new U[0];
      }
      if (castType.IsAssignableFrom(typeof(T)))
      {
        return (object)a as U[];
      }
      return a.Cast<U>().ToArray();
    }

    public static void setLength<T>(
      this List<T> a,
      double b
    )
    {
      if (b < 0)
      {
        throw new ArgumentException("length must be equal or greater than 0");
      }
      // Shrinks by truncating b with an int cast, but grows by comparing i < b. With Count 5 and b
      // = 2.5 the list shrinks to 2 items; with Count 1 and b = 2.5 it grows to 3 default(T)
      // items.
      var n = a.Count;
      if (b < n)
      {
        a.RemoveRange((int)b, n - (int)b);
      }
      else if (b > n)
      {
        for (var i = n; i < b; i++)
        {
          a.Add(default(T));
        }
      }
    }

    public static List<T> initialize<T>(
      this List<T> a,
      double b
    )
    {
      // Resizes in place and returns the same list, so it can be chained.
      a.setLength(b);
      return a;
    }

    public static T Get<T>(
      this List<T> a,
      int b
    )
    {
      return a[b];
    }

    public static T Get<T>(
      this List<T> a,
      double b
    )
    {
      // The cast truncates toward zero, so an index of 1.9 reads position 1.
      return a[(int)b];
    }

    public static T Get<T>(
      this List<T> a,
      double? b
    )
    {
      // A null index throws; otherwise the value goes to the double overload and is truncated
      // there.
      if (b == null)
      {
        throw new ArgumentException("element value must be defined");
      }
      return a.Get(b.Value);
    }

    public static T Get<T>(
      this T[] a,
      int b
    )
    {
      return a[b];
    }

    public static T Get<T>(
      this T[] a,
      double b
    )
    {
      return a[(int)b];
    }

    public static void Set<T>(
      this List<T> a,
      double b,
      T c
    )
    {
      // The index is truncated the same way; Set only overwrites an existing position and never
      // grows the list.
      a[(int)b] = c;
    }

    public static void Set<T>(
      this List<T> a,
      int b,
      T c
    )
    {
      a[b] = c;
    }
  }
}
