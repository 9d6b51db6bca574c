/*
 * Computes summary statistics over lists of nullable doubles: inclusive and exclusive percentiles,
 * sum, average, max, min, median and count. The sort comparers treat null as 0. The aggregate
 * functions first filter out null and NaN entries through predicates. Every delegate passed to the
 * sort, filter and reduce helpers is created once on first use and then reused from static fields
 * of a nested cache class. Out-of-range inputs return a fixed value read from EmbeddedArrays, or
 * null.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class StatisticsCalculator
  {
    /// <summary>
    /// Holds one shared instance whose methods serve as comparers, filters and reducers. Each
    /// static delegate field is filled the first time it is needed via ??= and reused afterwards.
    /// </summary>
    private sealed class DelegateCache
    {
      public static readonly StatisticsCalculator.DelegateCache Instance = new StatisticsCalculator.DelegateCache();
      public static Func<double?, double?, double> CachedDifferenceComparer;
      public static Func<double?, double?, double> CachedExclusiveComparer;
      public static Func<double?, bool> CachedHasValueFilter;
      public static Func<double?, double?, double?> CachedSumReducer;
      public static Func<double?, bool> CachedAverageFilter;
      public static Func<double?, bool> CachedMaxFilter;
      public static Func<double?, bool> CachedMinFilter;
      public static Func<double?, double?, double> CachedMedianComparer;

      /// <summary>
      /// Ascending comparer: a − b, with a null on either side counted as 0.
      /// </summary>
      internal double SubtractNullable(double? a, double? b)
      {
        double v1 = (double) (a.HasValue ? new double?(a.GetValueOrDefault()) : new double?(0.0));
        double? nullable = b;
        double valueOrDefault = nullable.GetValueOrDefault();
        return v1 - valueOrDefault;
      }

      internal double SubtractNullableExclusive(double? a, double? b)
      {
        double v1 = (double) (a.HasValue ? new double?(a.GetValueOrDefault()) : new double?(0.0));
        double? nullable = b;
        double valueOrDefault = nullable.GetValueOrDefault();
        return v1 - valueOrDefault;
      }

      /// <summary>
      /// Keeps entries that have a value and are not NaN. Infinite values pass. The Average, Max
      /// and Min filters below apply the same test.
      /// </summary>
      internal bool IsFiniteValue(double? a)
      {
        if (a.HasValue)
          return !NumberUtil.isNaN(a);
        return false;
      }

      /// <summary>
      /// Yields null when either operand is null, and otherwise the plain sum.
      /// </summary>
      internal double? AddNullable(double? a, double? b)
      {
        double? nullable1 = a;
        double? nullable2 = b;
        if (!(nullable1.HasValue & nullable2.HasValue))
          return new double?();
        double? nullable3 = nullable1;
        double? nullable4 = nullable2;
        return nullable3.HasValue & nullable4.HasValue ? new double?(nullable3.GetValueOrDefault() + nullable4.GetValueOrDefault()) : new double?();
      }

      internal bool IsFiniteForAverage(double? a)
      {
        if (a.HasValue)
          return !NumberUtil.isNaN(a);
        return false;
      }

      internal bool IsFiniteForMax(double? a)
      {
        if (a.HasValue)
          return !NumberUtil.isNaN(a);
        return false;
      }

      internal bool IsFiniteForMin(double? a)
      {
        if (a.HasValue)
          return !NumberUtil.isNaN(a);
        return false;
      }

      /// <summary>
      /// Reversed comparer: b − a, so sorting with it puts larger values first. Nulls count as 0.
      /// </summary>
      internal double SubtractReversedNullable(double? a, double? b)
      {
        double? nullable = b;
        double? local = nullable.HasValue ? nullable : new double?(0.0);
        nullable = a;
        double? num = nullable.HasValue ? nullable : new double?(0.0);
        return local.GetValueOrDefault() - num.GetValueOrDefault();
      }
    }
    /// <summary>
    /// Sorts a with the ascending comparer, then reads rank b × (Count − 1). When the rank falls
    /// between two entries, it interpolates linearly. For example, with Count 5 and b 0.3 the rank
    /// is 1.2, giving a[1] + (a[2] − a[1]) × 0.2.
    /// </summary>
    public static double? PercentileINC(List<double?> a, double b)
    {
      double? nullable = new double?();
      // A fraction outside [0, 1] returns the embedded fallback value instead of a percentile.
      if (b < 0.0 || b > 1.0)
        return new double?(EmbeddedArrays.GetDouble(2));
      b *= EmbeddedArrays.GetDouble(30);
      ArrayExtensions.SortWith<double?>(a, (Func<double?, double?, double>) (StatisticsCalculator.DelegateCache.CachedDifferenceComparer ?? (StatisticsCalculator.DelegateCache.CachedDifferenceComparer = new Func<double?, double?, double>(StatisticsCalculator.DelegateCache.Instance.SubtractNullable))));
      // Multiplying b by one value and dividing by the same value leaves the position essentially
      // b × (Count − 1).
      double position = b / EmbeddedArrays.GetDouble(30) * (double) (a.Count - 1);
      // An integral position needs no interpolation and returns that entry directly, null
      // included.
      if (MathHelper.floor(new double?(position)) == position)
        return ArrayExtensions.Get<double?>(a, position);
      double lower = MathHelper.floor(new double?(position));
      double? lowerValue = ArrayExtensions.Get<double?>(a, lower);
      double? upperValue = ArrayExtensions.Get<double?>(a, lower + 1.0);
      double fraction = position - lower;
      // If either neighbour is null, the result stays null.
      if (lowerValue.HasValue && upperValue.HasValue)
        nullable = new double?(lowerValue.Value + (upperValue.Value - lowerValue.Value) * fraction);
      return nullable;
    }
    /// <summary>
    /// Uses rank b × (Count + 1) − 1 on the ascending-sorted list. For example, Count 4 and b 0.5
    /// give 1.5, which interpolates halfway between entries 1 and 2.
    /// </summary>
    public static double? PercentileEXC(List<double?> a, double b)
    {
      double? nullable = new double?();
      List<double?> num1 = ArrayExtensions.SortWith<double?>(a, (Func<double?, double?, double>) (StatisticsCalculator.DelegateCache.CachedExclusiveComparer ?? (StatisticsCalculator.DelegateCache.CachedExclusiveComparer = new Func<double?, double?, double>(StatisticsCalculator.DelegateCache.Instance.SubtractNullableExclusive))));
      int a1_1 = a.Count + 1;
      double num2 = b * (double) a1_1 - 1.0;
      // A NaN rank, such as from a NaN b, returns the embedded fallback value.
      if (NumberUtil.isNaN(num2))
        return new double?(EmbeddedArrays.GetDouble(2));
      double number = MathHelper.floor(new double?(num2));
      // A floored rank below 0, or at or past the last index, has no upper neighbour and returns
      // null. This rules out very small and very large fractions for short lists.
      if (number >= 0.0 && number < (double) (num1.Count - 1))
      {
        double? lowerValue = ArrayExtensions.Get<double?>(num1, number);
        double? upperValue = ArrayExtensions.Get<double?>(num1, number + 1.0);
        if (lowerValue.HasValue && upperValue.HasValue)
          return new double?(lowerValue.Value + (upperValue.Value - lowerValue.Value) * (num2 - number));
      }
      return nullable;
    }

    /// <summary>
    /// Drops null and NaN entries, then reduces the rest with AddNullable from a null seed. The
    /// result is unwrapped with .Value.
    /// </summary>
    public static double Sum(List<double?> a)
    {
      // An empty list short-circuits to 0 before the reduce.
      if (a.Count == 0)
        return 0.0;
      return (double) ArrayExtensions.reduce<double?>(ArrayExtensions.filter<double?>(a, (Func<double?, bool>) (StatisticsCalculator.DelegateCache.CachedHasValueFilter ?? (StatisticsCalculator.DelegateCache.CachedHasValueFilter = new Func<double?, bool>(StatisticsCalculator.DelegateCache.Instance.IsFiniteValue)))), (Func<double?, double?, double?>) (StatisticsCalculator.DelegateCache.CachedSumReducer ?? (StatisticsCalculator.DelegateCache.CachedSumReducer = new Func<double?, double?, double?>(StatisticsCalculator.DelegateCache.Instance.AddNullable))), new double?()).Value;
    }

    /// <summary>
    /// Divides by the count of valid entries only. For example, [2, null, 4] averages to 3. It
    /// returns 0 when no valid entry remains.
    /// </summary>
    public static double Average(List<double?> a)
    {
      List<double?> nullableList = ArrayExtensions.filter<double?>(a, (Func<double?, bool>) (StatisticsCalculator.DelegateCache.CachedAverageFilter ?? (StatisticsCalculator.DelegateCache.CachedAverageFilter = new Func<double?, bool>(StatisticsCalculator.DelegateCache.Instance.IsFiniteForAverage))));
      if (nullableList.Count != 0)
        return StatisticsCalculator.Sum(nullableList) / (double) nullableList.Count;
      return 0.0;
    }

    /// <summary>
    /// Only non-null, non-NaN entries reach MathHelper.max. Min below filters the same way.
    /// </summary>
    public static double Max(List<double?> a)
    {
      return MathHelper.max(ArrayExtensions.toArray<double?>(ArrayExtensions.filter<double?>(a, (Func<double?, bool>) (StatisticsCalculator.DelegateCache.CachedMaxFilter ?? (StatisticsCalculator.DelegateCache.CachedMaxFilter = new Func<double?, bool>(StatisticsCalculator.DelegateCache.Instance.IsFiniteForMax))))));
    }

    public static double Min(List<double?> a)
    {
      return MathHelper.min(ArrayExtensions.toArray<double?>(ArrayExtensions.filter<double?>(a, (Func<double?, bool>) (StatisticsCalculator.DelegateCache.CachedMinFilter ?? (StatisticsCalculator.DelegateCache.CachedMinFilter = new Func<double?, bool>(StatisticsCalculator.DelegateCache.Instance.IsFiniteForMin))))));
    }

    /// <summary>
    /// Sorts a copy built by concat, in descending order. It averages the entries at floor((Count −
    /// 1) / 2) and round((Count − 1) / 2). With 5 values both indices are 2, so that single middle
    /// value is returned.
    /// </summary>
    public static double Median(List<double?> a)
    {
      if (a != null && a.Count > 0)
      {
        List<double?> v0 = ArrayExtensions.concat<double?>(new List<double?>(), a);
        ArrayExtensions.SortWith<double?>(v0, (Func<double?, double?, double>) (StatisticsCalculator.DelegateCache.CachedMedianComparer ?? (StatisticsCalculator.DelegateCache.CachedMedianComparer = new Func<double?, double?, double>(StatisticsCalculator.DelegateCache.Instance.SubtractReversedNullable))));
        double v1 = (double) (v0.Count - 1);
        double? nullable2 = ArrayExtensions.Get<double?>(v0, MathHelper.floor(new double?(v1 / 2.0)));
        double? nullable3 = ArrayExtensions.Get<double?>(v0, MathHelper.round(new double?(v1 / 2.0)));
        // A null middle entry falls through to the embedded fallback value, as do a null or empty
        // list.
        if (nullable2.HasValue && nullable3.HasValue)
          return (nullable2.Value + nullable3.Value) / 2.0;
      }
      return EmbeddedArrays.GetDouble(2);
    }

    /// <summary>
    /// Counts every entry, including null and NaN ones, unlike Average, which counts only valid
    /// values.
    /// </summary>
    public static double Count(List<double?> a)
    {
      return (double) a.Count;
    }
  }
}
