/*
 * Decides whether two ValueOption instances are equal. The same reference, including both null, is
 * equal; one null or a differing Type is not; otherwise the result rests on comparing their value
 * fields.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class DefaultEqualityComparer : IEquatable<ValueOption>
  {
    public static readonly DefaultEqualityComparer _defaultEqualityComparer = new DefaultEqualityComparer();

    public bool _equalsWith(ValueOption a, ValueOption b)
    {
      if (object.ReferenceEquals((object) a, (object) b))
        return true;
      if (a == null || b == null || a.Type != b.Type)
        return false;
      double? number1 = new double?(a.value);
      double? number2 = new double?(b.value);
      if (!NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(number1, number2))
        return false;
      return true;
    }
  }
}
