/*
 * Converts a comma-separated string into a list of nullable numbers, with one entry per part so
 * each value keeps its position.
 */
using System;
using System.Collections.Generic;
using System.Runtime.Versioning;
using GrapeCity.DataVisualization.QueryObjects;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class NumberListConverter 
  : PatternConverter<List<double?>>
  {
    public NumberListConverter(bool a, string b = null, bool c = false)
    : base(a, b, c)
    {
    }

    public override List<double?> _fromJson(
      System.Text.Json.JsonElement a,
      IJsonConversionConfig b)
    {
      List<double?> d = new List<double?>();
      using (List<string>.Enumerator e = StringUtil.split(JsonElementReader.GetStringValue(a), ",").GetEnumerator())
      {
        while (e.MoveNext())
        {
          string f = StringUtil.Trim(e.Current);
          // Only whole-number parts with an optional minus sign are parsed, using the radix from
          // EmbeddedArrays. Anything else, such as "2.5" or an empty part, becomes a null entry,
          // so "1, x, -3" gives [1, null, -3].
          if (f != "" && new JsRegExp("^(-)?[0-9]+$", "").Test(f))
          {
            List<double?> list = d;
            double?[] nullableArray1 = new double?[1]
            {
              new double?(NumberUtil.parseInt(f, EmbeddedArrays.GetInt(6)))
            };
            ArrayExtensions.Append(list, nullableArray1);
          }
          else
          {
            List<double?> list = d;
            // A new one-element double? array holds null by default, so this appends a null
            // placeholder that keeps later positions aligned.
            double?[] nullableArray2 = new double?[1];
            ArrayExtensions.Append(list, nullableArray2);
          }
        }
      }
      return d;
    }
  }
}
