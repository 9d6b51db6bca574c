/*
 * Linearly interpolates between two states of chart values: plain numbers, points, rectangles, and
 * numbers embedded in text. Each numeric case uses start + (end − start) × step, with a null
 * endpoint treated as 0. The text case parses the start string into a list of numbers, then
 * rewrites every regex match in the end string with the value interpolated from the start number
 * at the same position, formatted to a fixed number of decimals.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class ChartInterpolation
  {
    /// <summary>
    /// Carries state between successive regex-replacement callbacks: the parsed start numbers, the
    /// step, and a running index that pairs the n-th match with the n-th start number.
    /// </summary>
    private sealed class ReplaceState
    {
      public double Step;
      public List<double?> Values;
      public int Index;

      /// <summary>
      /// Called once per match, in match order. It reads the next start value, advances Index, and
      /// returns the interpolated value as fixed-decimal text. If there are more matches than start
      /// numbers, the List indexer throws ArgumentOutOfRangeException.
      /// </summary>
      internal string ReplaceMatch(string f, string h)
      {
        List<double?> nullableList = this.Values;
        int index = this.Index;
        this.Index = index + 1;
        double? nullable1 = nullableList[index];
        // A missing or non-numeric start entry interpolates from 0.
        double? nullable2 = nullable1.HasValue ? nullable1 : new double?(0.0);
        double precision = 0.0;
        // At step 1 the precision comes only from h, one less than its length. An empty h gives
        // −1.
        if (this.Step == 1.0)
        {
          precision = h == null ? 0.0 : (double) (h.Length - 1);
        }
        else
        {
          // Mid-way, the greater of the start value's decimal count and h's length minus one wins.
          // For example, 2 start decimals against an h of length 2 (giving 1) yields 2 decimals.
          double places = ChartInterpolation.GetDecimalPlaces(nullable2.Value);
          double length = h == null ? 0.0 : (double) (h.Length - 1);
          precision = places > length ? places : length;
        }
        return NumberExtensions.toFixed(ChartInterpolation.InterpolateValue(nullable2, ChartInterpolation.ParseNullableNumber(f), this.Step), new double?(precision));
      }
    }
    /// <summary>
    /// Null endpoints count as 0. For example, a=10, b=20, c=0.25 gives 10 + 10×0.25 = 12.5; c=0
    /// yields a and c=1 yields b.
    /// </summary>
    public static double ComputeWeightedSum(double? a, double? b, double c)
    {
      double? nullable = b;
      b = nullable.HasValue ? nullable : new double?(0.0);
      double? num = a;
      a = num.HasValue ? num : new double?(0.0);
      double? nullable1 = a + (b - a) * c;
      return nullable1.Value;
    }
    /// <summary>
    /// Interpolates x and y independently with the same step.
    /// </summary>
    public static IPoint2 InterpolatePoint(IReadOnlyPoint a, IReadOnlyPoint b, double c)
    {
      return GeometryFactory.buildPoint(ChartInterpolation.InterpolateValue(new double?(a.x), new double?(b.x), c), ChartInterpolation.InterpolateValue(new double?(a.y), new double?(b.y), c));
    }

    /// <summary>
    /// Left, top, width and height are each interpolated separately, so the size changes linearly
    /// rather than the corners.
    /// </summary>
    public static IRectangle InterpolateRectangle(IReadOnlyRectangle a, IReadOnlyRectangle b, double c)
    {
      return GeometryFactory.buildRectangle(ChartInterpolation.InterpolateValue(new double?(a.left), new double?(b.left), c), ChartInterpolation.InterpolateValue(new double?(a.top), new double?(b.top), c), ChartInterpolation.InterpolateValue(new double?(a.width), new double?(b.width), c), ChartInterpolation.InterpolateValue(new double?(a.height), new double?(b.height), c));
    }

    /// <summary>
    /// The state object must be fresh for each call, because its Index starts at 0 and only moves
    /// forward as matches in b are replaced.
    /// </summary>
    public static string ReplaceWithFormat(string a, string b, double c)
    {
      ReplaceState replaceState = new ReplaceState();
      replaceState.Values = ChartInterpolation.ParseNumberList(a);
      replaceState.Index = 0;
      replaceState.Step = c;
      JsRegExp regex = new JsRegExp(ResourceStrings.LookupString("", 58178), ResourceStrings.LookupString("", 58877));
      return StringUtil.replace(b, regex, new Func<string, string, string>(replaceState.ReplaceMatch));
    }

    /// <summary>
    /// Loops until Exec returns null, parsing capture group 1 of each result. Text that isn't a
    /// number becomes a null entry rather than being dropped, so positions stay aligned with the
    /// matches.
    /// </summary>
    public static List<double?> ParseNumberList(string a)
    {
      List<double?> nullableList = new List<double?>();
      JsRegExp regex = new JsRegExp(ResourceStrings.LookupString("", 60876), ResourceStrings.LookupString("", 58886));
      MatchResult match;
      while ((match = regex.Exec(a)) != null)
        ArrayExtensions.Append<double?>(nullableList, new double?[1]
        {
          ChartInterpolation.ParseNullableNumber(match[1])
        });
      return nullableList;
    }

    /// <summary>
    /// Formats the number as a string and counts the characters after the first occurrence of the
    /// looked-up separator string. It returns 0 when the separator is absent.
    /// </summary>
    private static double GetDecimalPlaces(double f)
    {
      string str = NumberExtensions.toString(f);
      int index = StringUtil.indexOf(str, ResourceStrings.LookupString("", 57348));
      if (index != -1)
        return (double) (str.Length - index - 1);
      return 0.0;
    }
    public static double InterpolateValue(double? a, double? b, double c)
    {
      double? nullable1 = a;
      a = nullable1.HasValue ? nullable1 : new double?(0.0);
      double? nullable2 = b;
      b = nullable2.HasValue ? nullable2 : new double?(0.0);
      double valueOrDefault = a.GetValueOrDefault();
      double num = b.GetValueOrDefault();
      return valueOrDefault + (num - valueOrDefault) * c;
    }
    /// <summary>
    /// Returns null both for null input and for text that converts to NaN.
    /// </summary>
    private static double? ParseNullableNumber(string f)
    {
      if (f != null)
      {
        double num = NumberUtil.ToNumber(f);
        if (!NumberUtil.isNaN(num))
          return new double?(num);
      }
      return new double?();
    }
  }
}
