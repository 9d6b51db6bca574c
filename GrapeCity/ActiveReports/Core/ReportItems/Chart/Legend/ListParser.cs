/*
 * Turns either a space-separated string or a single number into four side or corner values. The
 * string path splits the trimmed text and spreads one to four tokens across four slots before
 * parsing each slot, so it always returns a four-entry list. The number path parses once and
 * copies the result to all four corners of a new CornerPositions object.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class ListParser
  {
    public static List<ValueOption> _parseString(string s)
    {
      List<string> list = StringUtil.split(StringUtil.Trim(s), " ", 0);
      ValueOption widthOption1 = (ValueOption) null;
      ValueOption widthOption2 = (ValueOption) null;
      ValueOption widthOption3 = (ValueOption) null;
      ValueOption widthOption4 = (ValueOption) null;
      // A null or empty split leaves all four results null. Five or more tokens match no branch,
      // so all four strings stay empty and are parsed as empty strings.
      if (list != null && list.Count > 0)
      {
        string str1 = "";
        string str2 = "";
        string str3 = "";
        string str4 = "";
        if (list.Count == 1)
        {
          str4 = str3 = (str2 = str1 = ArrayExtensions.Get<string>(list, 0));
        }
        else if (list.Count == 2)
        {
          // Example: "4px 8px" puts "4px" into slots one and four and "8px" into slots two and
          // three.
          str1 = str4 = ArrayExtensions.Get<string>(list, 0);
          str2 = str3 = ArrayExtensions.Get<string>(list, 1);
        }
        else if (list.Count == 3)
        {
          str1 = ArrayExtensions.Get<string>(list, 0);
          str2 = str3 = ArrayExtensions.Get<string>(list, 1);
          str4 = ArrayExtensions.Get<string>(list, 2);
        }
        else if (list.Count == 4)
        {
          // With four tokens the third fills slot four and the fourth fills slot three, so for "a
          // b c d" the slots read a, b, d, c.
          str1 = ArrayExtensions.Get<string>(list, 0);
          str2 = ArrayExtensions.Get<string>(list, 1);
          str4 = ArrayExtensions.Get<string>(list, 2);
          str3 = ArrayExtensions.Get<string>(list, 3);
        }
        widthOption1 = ValueOptionFactory._parseStringPixelPercentageValueOption(str1, new JsonElement?(), new double?(0.0), new double?(), true, false);
        widthOption2 = ValueOptionFactory._parseStringPixelPercentageValueOption(str2, new JsonElement?(), new double?(0.0), new double?(), true, false);
        widthOption3 = ValueOptionFactory._parseStringPixelPercentageValueOption(str3, new JsonElement?(), new double?(0.0), new double?(), true, false);
        widthOption4 = ValueOptionFactory._parseStringPixelPercentageValueOption(str4, new JsonElement?(), new double?(0.0), new double?(), true, false);
      }
      return new List<ValueOption>()
      {
        widthOption1,
        widthOption2,
        widthOption3,
        widthOption4
      };
    }

    public static ICornerRadii _parseNumber(double value, IJsonConversionConfig options)
    {
      CornerPositions rowsQuadrangleOption = new CornerPositions(new JsonElement?(), options._strictMode);
      ValueOption widthOption = ValueOptionFactory._parseNumberPixelPercentageValueOption(value, new JsonElement?(), new double?(0.0), new double?(), true, false);
      // All four corners share the one parsed instance. If parsing returns null, the corners keep
      // whatever the constructor set.
      if (widthOption != null)
      {
        rowsQuadrangleOption.topLeft = widthOption;
        rowsQuadrangleOption.topRight = widthOption;
        rowsQuadrangleOption.bottomLeft = widthOption;
        rowsQuadrangleOption.bottomRight = widthOption;
      }
      return rowsQuadrangleOption;
    }
  }
}
