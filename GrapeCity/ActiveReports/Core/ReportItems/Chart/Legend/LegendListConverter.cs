/*
 * Reads a legend list from one string of semicolon-separated entries, each written as
 * "plotName,type" where type names a LegendType. _canConvert screens the input, _fromJson splits
 * it into entries, and _fromString turns each entry into a PlotLegendOptions. Entries that do not
 * fit are skipped.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.QueryObjects;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class LegendListConverter 
  : PatternConverter<List<LegendItem6>>
  {
    public LegendListConverter(bool a)
    : base(a, "^[^,]+,(ColorScale|Swatch)()$", false)
    {
    }

    /// <summary>
    /// Outside strict mode any string is accepted. In strict mode every semicolon-separated entry
    /// must split into exactly two comma parts, or a conversion error is reported and false is
    /// returned before the base pattern check runs. Non-string values go straight to the base
    /// check.
    /// </summary>
    public override bool _canConvert(System.Text.Json.JsonElement a, IJsonConversionConfig b)
    {
      if (JsonElementReader.IsString(a))
      {
        if (!b._strictMode.GetValueOrDefault())
          return true;
        using (List<string>.Enumerator enumerator = StringUtil.split(JsonElementReader.GetStringValue(a), ";").GetEnumerator())
        {
          while (enumerator.MoveNext())
          {
            if (StringUtil.split(enumerator.Current, ",").Count != 2)
            {
              ReportConversionError((object) a, b, (ErrorCode) EmbeddedArrays.GetInt(20));
              return false;
            }
          }
        }
      }
      return base._canConvert(a, b);
    }

    /// <summary>
    /// Entries that _fromString rejects are dropped without an error, so "A,Swatch;bad" yields a
    /// list with only the item for A.
    /// </summary>
    public override List<LegendItem6> _fromJson(
      System.Text.Json.JsonElement a,
      IJsonConversionConfig b)
    {
      List<LegendItem6> list1 = new List<LegendItem6>();
      using (List<string>.Enumerator enumerator = StringUtil.split(JsonElementReader.GetStringValue(a), ";").GetEnumerator())
      {
        while (enumerator.MoveNext())
        {
          LegendItem6 item = LegendListConverter._fromString(enumerator.Current, b);
          if (item != null)
          {
            List<LegendItem6> list2 = list1;
            LegendItem6[] itemArray = new LegendItem6[1]{ item };
            ArrayExtensions.Append(list2, itemArray);
          }
        }
      }
      return list1;
    }

    /// <summary>
    /// Parts are trimmed before they are checked, so " Sales , Swatch " gives plotName "Sales". An
    /// entry without exactly two parts, or whose second part is not a LegendType name, returns
    /// null. The new options object takes its strict mode from the config.
    /// </summary>
    public static LegendItem6 _fromString(string a, IJsonConversionConfig b)
    {
      List<string> strings1 = StringUtil.split(a, ",");
      List<string> strings2 = ArrayExtensions.Map<string, string>(strings1, part => StringUtil.Trim(part));
      if (strings2.Count != 2)
        return (LegendItem6) null;
      int? enumValueOrNull = EnumHelper._toEnumValueOrNull(ArrayExtensions.Get(strings2, 1), typeof (LegendType));
      if (!enumValueOrNull.HasValue)
        return (LegendItem6) null;
      return new PlotLegendOptions(new System.Nullable<System.Text.Json.JsonElement>(), b._strictMode)
      {
        plotName = ArrayExtensions.Get(strings2, 0),
        type = new LegendType?(EnumHelper._enumValueToEnum<LegendType>(enumValueOrNull.Value, typeof (LegendType)))
      };
    }
  }
}
