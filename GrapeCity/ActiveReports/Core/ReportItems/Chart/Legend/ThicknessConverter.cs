/*
 * Parses a thickness string of up to four comma-separated values into a PaddingOption in CSS
 * shorthand order. _canConvert decides whether a value qualifies, and _fromJson splits the string
 * and maps the parts to sides. Two virtual hooks, ParseValueOption and CreateThickness, let
 * subclasses change how each part is read and which thickness type is built. By default each part
 * is a pixel value and the result is a BoxSpacing.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.QueryObjects;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class ThicknessConverter 
  : PatternConverter<PaddingOption>
  {
    /// <summary>
    /// The default pattern accepts up to four comma-separated non-negative numbers, each optionally
    /// in exponent form and ending in "px", and any part may be empty.
    /// </summary>
    public ThicknessConverter(bool a, string b = "^\\s*((\\d+(\\.\\d+)?([eE][-+]?\\d+)?|(\\.\\d+)([eE][-+]?\\d+)?)(px)?)?(\\s*,(\\s*(\\d+(\\.\\d+)?([eE][-+]?\\d+)?|(\\.\\d+)([eE][-+]?\\d+)?)(px)?)?){0,3}\\s*$")
    : base(a, b, false)
    {
    }

    /// <summary>
    /// Non-strings are rejected and an empty string is always accepted. The pattern is checked only
    /// in strict mode, so outside strict mode any string reaches _fromJson.
    /// </summary>
    public override bool _canConvert(System.Text.Json.JsonElement a, IJsonConversionConfig b)
    {
      if (JsonElementReader.IsString(a))
      {
        if (JsonElementReader.GetStringValue(a).Length == 0)
          return true;
        if (b._strictMode.GetValueOrDefault())
          return base._canConvert(a, b);
        return true;
      }
      return false;
    }

    public override PaddingOption _fromJson(System.Text.Json.JsonElement a, IJsonConversionConfig b)
    {
      string s = JsonElementReader.GetStringValue(a);
      // A null or empty string yields no thickness, rather than an object with unset sides.
      if (HashHelper._isNullOrEmptyString(s))
        return (PaddingOption) null;
      List<ValueOption> list = new List<ValueOption>();
      List<string> list2 = StringUtil.split(s, "\\s*,\\s*");
      // Only the first four parts are kept.
      if (list2.Count > 4)
        ArrayExtensions.splice(list2, new int?(4), new int?(), Array.Empty<string>());
      using (List<string>.Enumerator enumerator = list2.GetEnumerator())
      {
        while (enumerator.MoveNext())
        {
          string str = enumerator.Current;
          // Empty parts, as in "4,,8", are not passed to ParseValueOption.
          if (HashHelper._isNullOrEmptyString(str))
            ArrayExtensions.Append(list, null);
          else
            ArrayExtensions.Append(list, new ValueOption[1] { this.ParseValueOption(str) });
        }
      }
      // The thickness is built through the virtual hook so that a subclass's thickness type
      // receives the sides.
      PaddingOption thickness = this.CreateThickness(b);
      // A side is assigned only when its value is non-null, so a missing part leaves that side as
      // CreateThickness created it. Two values give top and bottom, then left and right, so "4px,
      // 8px" sets top and bottom to 4px and left and right to 8px.
      if (list.Count == 1)
      {
        if (ArrayExtensions.Get(list, 0) != null)
        {
          thickness.left = ArrayExtensions.Get(list, 0);
          thickness.top = ArrayExtensions.Get(list, 0);
          thickness.right = ArrayExtensions.Get(list, 0);
          thickness.bottom = ArrayExtensions.Get(list, 0);
        }
      }
      else if (list.Count == 2)
      {
        if (ArrayExtensions.Get(list, 0) != null)
        {
          thickness.top = ArrayExtensions.Get(list, 0);
          thickness.bottom = ArrayExtensions.Get(list, 0);
        }
        if (ArrayExtensions.Get(list, 1) != null)
        {
          thickness.left = ArrayExtensions.Get(list, 1);
          thickness.right = ArrayExtensions.Get(list, 1);
        }
      }
      else if (list.Count == 3)
      {
        // With three values the middle one sets both left and right, so "1,2,3" gives top 1, left
        // and right 2, and bottom 3.
        if (ArrayExtensions.Get(list, 0) != null)
          thickness.top = ArrayExtensions.Get(list, 0);
        if (ArrayExtensions.Get(list, 1) != null)
        {
          thickness.left = ArrayExtensions.Get(list, 1);
          thickness.right = ArrayExtensions.Get(list, 1);
        }
        if (ArrayExtensions.Get(list, 2) != null)
          thickness.bottom = ArrayExtensions.Get(list, 2);
      }
      else if (list.Count == 4)
      {
        // Four values run clockwise from the top: top, right, bottom, left.
        if (ArrayExtensions.Get(list, 0) != null)
          thickness.top = ArrayExtensions.Get(list, 0);
        if (ArrayExtensions.Get(list, 1) != null)
          thickness.right = ArrayExtensions.Get(list, 1);
        if (ArrayExtensions.Get(list, 2) != null)
          thickness.bottom = ArrayExtensions.Get(list, 2);
        if (ArrayExtensions.Get(list, 3) != null)
          thickness.left = ArrayExtensions.Get(list, 3);
      }
      return thickness;
    }

    /// <summary>
    /// By default a part is read as a pixel value. PixelPercentageThicknessConverter overrides this
    /// to accept percentages as well.
    /// </summary>
    protected virtual ValueOption ParseValueOption(string a)
    {
      return ValueOptionFactory._parseStringPixelValueOption(a, new System.Nullable<System.Text.Json.JsonElement>());
    }

    /// <summary>
    /// By default the sides are stored in a BoxSpacing with the config's strict mode.
    /// </summary>
    protected virtual PaddingOption CreateThickness(IJsonConversionConfig a)
    {
      return new BoxSpacing(new System.Nullable<System.Text.Json.JsonElement>(), a._strictMode);
    }
  }
}
