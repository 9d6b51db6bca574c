/*
 * Parses a margin string of one to four comma-separated numbers, each with an optional trailing
 * percent sign, into a BoundsOptions whose sides follow CSS shorthand order. Parts that are not
 * numbers become 0 instead of causing a failure. The schema description reports whether
 * percentages are allowed.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Interaction.Data;
using GrapeCity.DataVisualization.QueryObjects;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class SpacingConverter 
  : PatternConverter<MarginOption>
  {
    /// <summary>
    /// When true, a percent sign is stripped and the number is kept as a plain value. When false,
    /// "20%" fails the number check and becomes 0.
    /// </summary>
    private readonly bool allowPercent;

    public SpacingConverter(bool a, bool allowPercent = true)
    : base(a, (string) null, false)
    {
      this.allowPercent = allowPercent;
    }

    public override MarginOption _fromJson(System.Text.Json.JsonElement a, IJsonConversionConfig b)
    {
      string str = JsonElementReader.GetStringValue(a);
      // An empty string produces no margin object at all.
      if (str.Length == 0)
        return (MarginOption) null;
      List<string> list1 = StringUtil.split(str, "\\s*,\\s*");
      // Parts past the fourth are removed, so "1,2,3,4,5" is treated as "1,2,3,4".
      if (list1.Count > 4)
        ArrayExtensions.splice(list1, new int?(4), new int?(), Array.Empty<string>());
      List<double> list2 = new List<double>();
      using (List<string>.Enumerator enumerator = list1.GetEnumerator())
      {
        while (enumerator.MoveNext())
        {
          string s = StringUtil.Trim(enumerator.Current);
          // A part that contains "%" anywhere loses its final character, so "20%" becomes "20".
          if (this.allowPercent && StringUtil.lastIndexOf(s, "%") >= 0)
            s = StringUtil.substring(s, 0, (double) (s.Length - 1));
          // Parts that are not a signed decimal are recorded as 0, the default in a new double
          // array, so later values keep their positions.
          if (new JsRegExp("^[-+]?[0-9]*\\.?[0-9]+$", "").Test(s))
            ArrayExtensions.Append(list2, new double[1]{ NumberUtil.parseFloat(s) });
          else
            ArrayExtensions.Append(list2, new double[1]);
        }
      }
      BoundsOptions bounds = new BoundsOptions(new System.Nullable<System.Text.Json.JsonElement>(), b._strictMode);
      // The raw element is kept on the options object along with the parsed sides.
      bounds._setOption(new System.Nullable<System.Text.Json.JsonElement>(a));
      // Four values run top, right, bottom, left. Three give top, then left and right, then
      // bottom. Two give top and bottom, then left and right, and one value sets every side. For
      // example, "10, 20" sets Top and bottom to 10 and Left and right to 20.
      if (list2.Count == 4)
      {
        bounds.Top = ArrayExtensions.Get(list2, 0);
        bounds.bottom = ArrayExtensions.Get(list2, 2);
        bounds.Left = ArrayExtensions.Get(list2, 3);
        bounds.right = ArrayExtensions.Get(list2, 1);
      }
      else if (list2.Count == 3)
      {
        bounds.Top = ArrayExtensions.Get(list2, 0);
        bounds.right = ArrayExtensions.Get(list2, 1);
        bounds.bottom = ArrayExtensions.Get(list2, 2);
        bounds.Left = ArrayExtensions.Get(list2, 1);
      }
      else if (list2.Count == 2)
      {
        bounds.Top = ArrayExtensions.Get(list2, 0);
        bounds.Left = ArrayExtensions.Get(list2, 1);
        bounds.right = ArrayExtensions.Get(list2, 1);
        bounds.bottom = ArrayExtensions.Get(list2, 0);
      }
      else if (list2.Count == 1)
      {
        bounds.Top = ArrayExtensions.Get(list2, 0);
        bounds.bottom = ArrayExtensions.Get(list2, 0);
        bounds.Left = ArrayExtensions.Get(list2, 0);
        bounds.right = ArrayExtensions.Get(list2, 0);
      }
      return bounds;
    }

    protected override JsonSchemaDescription CreateSchemaDescription()
    {
      return new StringSchema(this.allowPercent ? "number + '%'" : "number");
    }
  }
}
