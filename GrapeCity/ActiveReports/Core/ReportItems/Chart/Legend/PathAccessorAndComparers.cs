using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// The concrete implementation of <see cref="IWaitableLoader" />.
  /// </summary>
  internal class DependencyLoader : IWaitableLoader
  {
    /// <summary>
    /// The list of callbacks of waiting.
    /// </summary>
    private List<WaitCompletedHandler> waitCallbacks;

    /// <summary>
    /// The list of items whose loading is not completed.
    /// </summary>
    private readonly List<ILoadable> pendingItems;

    /// <summary>
    /// Initializes a new instance of the <see cref="DependencyLoader" />.
    /// </summary>
    public DependencyLoader()
    {
      waitCallbacks = new List<WaitCompletedHandler>();
      pendingItems = new List<ILoadable>();
    }

    /// <summary>
    /// Gets a value indicating whether the loading is completed.
    /// </summary>
    public bool completed
    {
      get
      {
        return pendingItems.Count <= 0;
      }
    }

    /// <summary>
    /// Loads another item and tracks it until it is completed.
    /// </summary>
    /// <param name="a">The item to load.</param>
    public void Load(ILoadable a)
    {
      if (a._isCompleted())
      {
        return;
      }

      ArrayExtensions.Append(pendingItems, new[] { a });
      a.Load(b =>
      {
        var index = ArrayExtensions.indexOf(pendingItems, b);
        if (index >= 0)
        {
          ArrayExtensions.splice(pendingItems, index, 1, Array.Empty<ILoadable>());
        }

        if (pendingItems.Count <= 0)
        {
          List<WaitCompletedHandler> callbacks = waitCallbacks;
          waitCallbacks = new List<WaitCompletedHandler>();
          foreach (WaitCompletedHandler callback in callbacks)
          {
            callback(this);
          }
        }
      });
    }

    /// <summary>
    /// Add a callback which will be invoked once the loading is completed.
    /// </summary>
    /// <param name="a">The callback.</param>
    public void Wait(WaitCompletedHandler a)
    {
      if (pendingItems.Count <= 0)
      {
        a(this);
      }
      else
      {
        ArrayExtensions.Append(waitCallbacks, new[] { a });
      }
    }
  }

  /// <summary>
  /// Accesses a value along a property path of an object.
  /// </summary>
  /// <typeparam name="T0">
  /// The type of the accessed value.
  /// </typeparam>
  internal abstract class PathAccessor<T0> : IValueAccessor<T0>
  {
    /// <summary>
    /// The segments of the property path.
    /// </summary>
    protected List<string> segments;

    /// <summary>
    /// Splits the property path into its segments.
    /// </summary>
    /// <param name="a">The property path.</param>
    /// <returns>The segments of the path.</returns>
    protected abstract List<string> SplitPath(string a);

    /// <summary>
    /// Converts the resolved object to the value type.
    /// </summary>
    /// <param name="a">The resolved object.</param>
    /// <returns>The converted value.</returns>
    protected abstract T0 ConvertValue(object a);

    /// <summary>
    /// Gets the value of a segment that cannot be resolved directly.
    /// </summary>
    /// <param name="a">The value container.</param>
    /// <param name="b">The segment.</param>
    /// <returns>The value of the segment.</returns>
    protected abstract object GetUnresolvedValue(object a, string b);

    /// <summary>
    /// Initializes a new instance of the <see cref="PathAccessor{T0}" /> class.
    /// </summary>
    /// <param name="a">The property path.</param>
    public PathAccessor(string a)
    {
      segments = SplitPath(a);
    }

    /// <summary>
    /// Resolves one segment of the path on the given container.
    /// </summary>
    /// <param name="a">The value container.</param>
    /// <param name="b">The segment.</param>
    /// <returns>The value of the segment.</returns>
    protected virtual object ResolveSegment(object a, string b)
    {
      if (a == null)
      {
        return GetUnresolvedValue(a, b);
      }

      if (NumberUtil.TypeOf(a) == ResourceStrings.LookupString("", 60390))
      {
        if (ArrayTypeChecks.isArray(a))
        {
          if (b == ResourceStrings.LookupString("", 60365))
          {
            return GetPropertyValue(a, b);
          }

          if (b.Length > EmbeddedArrays.GetInt(2)
            && StringUtil.charAt(b, 0) == ResourceStrings.LookupString("", 61855)
            && StringUtil.charAt(b, b.Length - 1) == ResourceStrings.LookupString("", 61634))
          {
            b = StringUtil.substring(b, 1, b.Length - 1);
          }

          var c = NumberUtil.parseInt(b, EmbeddedArrays.GetInt(6));
          if (NumberUtil.isNaN(c))
          {
            return GetUnresolvedValue(a, b);
          }

          List<object> d = ConvertHelper.asArray<object>(a);
          if (0 <= c && c < d.Count)
          {
            return ArrayExtensions.Get(d, c);
          }

          return null;
        }

        if (HashHelper._hasProperty(a, b, true))
        {
          return GetPropertyValue(a, b);
        }

        return GetUnresolvedValue(a, b);
      }

      return GetUnresolvedValue(a, b);
    }

    /// <summary>
    /// Gets the value of a segment that is missing on the container.
    /// </summary>
    protected object GetMissingValue(object a, string b)
    {
      return null;
    }

    /// <summary>
    /// Sets a typed value to a property of the container.
    /// </summary>
    protected void SetTypedProperty(object a, string b, T0 c)
    {
      HashHelper._setPropertyValue(a, b, c);
    }

    /// <summary>
    /// Gets the value of a property of the container.
    /// </summary>
    protected object GetPropertyValue(object a, string b)
    {
      return HashHelper._getPropertyValue(a, b);
    }

    /// <summary>
    /// Sets a value to a property of the container.
    /// </summary>
    protected void SetPropertyValue(object a, string b, object c)
    {
      HashHelper._setPropertyValue(a, b, c);
    }

    /// <summary>
    /// Gets the value.
    /// </summary>
    /// <param name="a">The value container.</param>
    /// <returns>
    /// The current value.
    /// </returns>
    public T0 _getValue(object a)
    {
      for (var b = 0; b < segments.Count; b += 1)
      {
        var c = segments[b];
        a = ResolveSegment(a, c);
      }

      return ConvertValue(a);
    }

    /// <summary>
    /// Sets new value.
    /// </summary>
    /// <param name="a">The value container.</param>
    /// <param name="b">The new value.</param>
    public void _setValue(object a, T0 b)
    {
      if (segments.Count > 0)
      {
        var c = 0;
        var d = segments.Count - 1;
        for (; c < d; c += 1)
        {
          var e = segments[c];
          if (NumberUtil.TypeOf(a) == ResourceStrings.LookupString("", 60260))
          {
            if (ArrayTypeChecks.isArray(a))
            {
              if (e.Length > EmbeddedArrays.GetInt(2)
                && StringUtil.charAt(e, 0) == ResourceStrings.LookupString("", 62089)
                && StringUtil.charAt(e, e.Length - 1) == ResourceStrings.LookupString("", 62811))
              {
                e = StringUtil.substring(e, 1, e.Length - 1);
              }

              var f = NumberUtil.parseInt(e, EmbeddedArrays.GetInt(6));
              if (NumberUtil.isNaN(f))
              {
                a = GetMissingValue(a, e);
                if (a == null)
                {
                  return;
                }
              }
              else
              {
                a = ArrayExtensions.Get(ConvertHelper.asArray<object>(a), f);
              }
            }
            else
            {
              if (HashHelper._hasProperty(a, e, true))
              {
                a = ResolveSegment(a, e);
              }
              else
              {
                a = GetMissingValue(a, e);
                if (a == null)
                {
                  return;
                }
              }
            }
          }
          else
          {
            a = GetMissingValue(a, e);
            if (a == null)
            {
              return;
            }
          }
        }
      }

      if (a == null || NumberUtil.TypeOf(a) != ResourceStrings.LookupString("", 60260))
      {
        return;
      }

      var g = ArrayExtensions.Get(segments, segments.Count - 1);
      if (HashHelper._hasProperty(a, g, true))
      {
        HashHelper._setPropertyValue(a, g, b);
      }
      else
      {
        SetTypedProperty(a, g, b);
      }
    }
  }

  /// <summary>
  /// Compares two lists item by item.
  /// </summary>
  /// <typeparam name="T0">
  /// The type of the item in the list.
  /// </typeparam>
  internal class ListEqualityComparer<T0> : IEquatable<List<T0>>
  {
    /// <summary>
    /// A sub equality comparer for the item in the array.
    /// </summary>
    private readonly IEquatable<T0> itemComparer;

    /// <summary>
    /// Initializes a new instance of the <see cref="ListEqualityComparer{T0}" /> .
    /// </summary>
    /// <param name="a">
    /// A sub equality comparer for the item in the array.
    /// </param>
    public ListEqualityComparer(IEquatable<T0> a)
    {
      itemComparer = a;
    }

    /// <summary>
    /// Compares the two objects, and determines whether they are equal.
    /// </summary>
    /// <param name="a">The first object to compare.</param>
    /// <param name="b">The second object to compare.</param>
    /// <returns>
    /// <code>true</code> when the two objects are equal.
    /// </returns>
    public bool _equalsWith(List<T0> a, List<T0> b)
    {
      if (a == null && b == null)
      {
        return true;
      }

      if (a == null || b == null)
      {
        return false;
      }

      if (a.Count != b.Count)
      {
        return false;
      }

      for (int i = 0, j = a.Count; i < j; i += 1)
      {
        if (!itemComparer._equalsWith(a[i], b[i]))
        {
          return false;
        }
      }

      return true;
    }
  }

  /// <summary>
  /// Describes full-float number array.
  /// Means all items in the array are full-float numbers.
  /// </summary>
  internal class DoubleListEqualityComparer : IEquatable<List<double>>
  {
    /// <summary>
    /// The comparer of the items.
    /// </summary>
    private static readonly DoubleEqualityComparer doubleComparer = new DoubleEqualityComparer();

    /// <summary>
    /// Compares the two objects, and determines whether they are equal.
    /// </summary>
    /// <param name="a">The first object to compare.</param>
    /// <param name="b">The second object to compare.</param>
    /// <returns>
    /// <code>true</code> when the two objects are equal.
    /// </returns>
    public bool _equalsWith(List<double> a, List<double> b)
    {
      if (a == null && b == null)
      {
        return true;
      }

      if (a == null || b == null)
      {
        return false;
      }

      if (a.Count != b.Count)
      {
        return false;
      }

      for (int i = 0, j = a.Count; i < j; i += 1)
      {
        if (!doubleComparer.AreDoublesEqual(a[i], b[i]))
        {
          return false;
        }
      }

      return true;
    }
  }

  /// <summary>
  /// Describes full-float number.
  /// </summary>
  internal class DoubleEqualityComparer
  {
    /// <summary>
    /// Compares the two objects, and determines whether they are equal.
    /// </summary>
    /// <param name="a">The first object to compare.</param>
    /// <param name="b">The second object to compare.</param>
    /// <returns>
    /// <code>true</code> when the two objects are equal.
    /// </returns>
    public bool AreDoublesEqual(double a, double b)
    {
      if (NumberUtil.isNaN(a) && NumberUtil.isNaN(b))
      {
        return true;
      }

      if (!NumberUtil.isNaN(a) && !NumberUtil.isNaN(b))
      {
        return a == b;
      }

      return false;
    }
  }

  /// <summary>
  /// The comparer of a nullable full-float number.
  /// </summary>
  internal class NullableDoubleEqualityComparer : IEquatable<double?>
  {
    /// <summary>
    /// Gets an equality comparer of <type>System.Array{System.Double}&lt;&gt;</type>.
    /// </summary>
    public static readonly IEquatable<List<double>> _numberArrayEqualityComparer =
      new DoubleListEqualityComparer();

    /// <summary>
    /// Gets an equality comparer of <type>number</type>.
    /// </summary>
    public static readonly IEquatable<double?> _numberEqualityComparer = new NullableDoubleEqualityComparer();

    /// <summary>
    /// Compares the two objects, and determines whether they are equal.
    /// </summary>
    /// <param name="a">The first object to compare.</param>
    /// <param name="b">The second object to compare.</param>
    /// <returns>
    /// <code>true</code> when the two objects are equal.
    /// </returns>
    public bool _equalsWith(double? a, double? b)
    {
      if (a == null && b == null)
      {
        return true;
      }

      if (a == null || b == null)
      {
        return false;
      }

      if (NumberUtil.isNaN(a) && NumberUtil.isNaN(b))
      {
        return true;
      }

      if (!NumberUtil.isNaN(a) && !NumberUtil.isNaN(b))
      {
        double? c = a;
        double? d = b;
        return c.GetValueOrDefault() == d.GetValueOrDefault() && c == d;
      }

      return false;
    }
  }

  /// <summary>
  /// The specific comparer of <type>number</type>.
  /// Considers the pixel round situation of the applications.
  /// </summary>
  internal class NullableDoublePixelRoundEqualityComparer : IEquatable<double?>
  {
    /// <summary>
    /// The comparer of <type>number</type> with the default pixel deviation.
    /// </summary>
    public static readonly IEquatable<double?> _numberPixelRoundEqualityComparer =
      new NullableDoublePixelRoundEqualityComparer();

    /// <summary>
    /// The pixel deviation.
    /// </summary>
    private readonly double? deviation;

    /// <summary>
    /// Initializes a new instance of the <see cref="NullableDoublePixelRoundEqualityComparer" /> class.
    /// </summary>
    /// <param name="a">The allowed pixel deviation.</param>
    public NullableDoublePixelRoundEqualityComparer(
      double? a = null)
    {
      deviation = a;
    }

    /// <summary>
    /// Compares the two objects, and determines whether they are equal.
    /// </summary>
    /// <param name="a">The first object to compare.</param>
    /// <param name="b">The second object to compare.</param>
    /// <returns>
    /// <code>true</code> when the two objects are equal.
    /// </returns>
    public bool _equalsWith(double? a, double? b)
    {
      if (a == null && b == null)
      {
        return true;
      }

      if (a == null || b == null)
      {
        return false;
      }

      if (NumberUtil.isNaN(a) && NumberUtil.isNaN(b))
      {
        return true;
      }

      if (!NumberUtil.isNaN(a) && !NumberUtil.isNaN(b))
      {
        double? c = a;
        double? d = b;
        return MathHelper.abs(c - d) <
          HashHelper._toNonNullNumber(deviation, EmbeddedArrays.GetDouble(42));
      }

      return false;
    }
  }

  /// <summary>
  /// Describes a object has an object measurement.
  /// </summary>
  /// <typeparam name="T0">
  /// The type of the compared object.
  /// </typeparam>
  internal class ObjectEqualityComparer<T0> : IEquatable<T0>
    where T0 : IEqualityChecker<T0>
  {
    /// <summary>
    /// Compares the two objects, and determines whether they are equal.
    /// </summary>
    /// <param name="a">The first object to compare.</param>
    /// <param name="b">The second object to compare.</param>
    /// <returns>
    /// <code>true</code> when the two objects are equal.
    /// </returns>
    public bool _equalsWith(T0 a, T0 b)
    {
      if (a == null && b == null)
      {
        return true;
      }

      if (a == null || b == null)
      {
        return false;
      }

      return a.equalsWith(b);
    }
  }

  /// <summary>
  /// The comparer of a string.
  /// </summary>
  internal class StringEqualityComparer : IEquatable<string>
  {
    /// <summary>
    /// Gets an equality comparer of <type>string</type>.
    /// </summary>
    public static readonly StringEqualityComparer _stringEqualityComparer = new StringEqualityComparer();

    /// <summary>
    /// Gets an equality comparer of <type>System.Array{string}&lt;&gt;</type>.
    /// </summary>
    public static readonly ListEqualityComparer<string> _stringArrayEqualityComparer =
      new ListEqualityComparer<string>(_stringEqualityComparer);

    /// <summary>
    /// Compares the two objects, and determines whether they are equal.
    /// </summary>
    /// <param name="a">The first object to compare.</param>
    /// <param name="b">The second object to compare.</param>
    /// <returns>
    /// <code>true</code> when the two objects are equal.
    /// </returns>
    public bool _equalsWith(string a, string b)
    {
      if (a == null && b == null)
      {
        return true;
      }

      if (a == null || b == null)
      {
        return false;
      }

      return a == b;
    }
  }
}
