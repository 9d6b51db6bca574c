/*
 * Parses CSS hsl( and hsla( strings into HslaColor values and returns null for any other shape.
 * The text between the parentheses is split on commas: the first part is read as a number, the
 * next two as percentages, and the hsla fourth part as opacity.
 */
using System;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  internal class HslaColorParser {
    public static IHslColor _buildHslaNativeColorFromCss(System.String a) {
      System.String[] c, f;
      Double d;
      System.Double e;
      System.Double g;
      // IndexOf finds the first ')', so there must be only one, at the very end; a null argument
      // throws here.
      if((a.IndexOf("hsla(") == 0 && a.IndexOf(")") == a.Length - 1)) {
        c = a.Substring(5, a.Length - 1 - 5).Split(',');
        if(c.Length == 4) {
          return new HslaColor(NumberUtil.parseFloat(c[0]), ParsePercentage(c[1]), ParsePercentage(c[2]), NumberUtil.parseFloat(c[3]));
        }
        return null;
      }
      if((a.IndexOf("hsl(") == 0 && a.IndexOf(")") == a.Length - 1)) {
        f = a.Substring(4, a.Length - 1 - 4).Split(',');
        if(f.Length == 3) {
          d = NumberUtil.parseFloat(f[0]);
          e = ParsePercentage(f[1]);
          g = ParsePercentage(f[2]);
          // Only this branch rejects NaN components; the hsla branch passes them straight to the
          // constructor.
          if(System.Double.IsNaN(d) || System.Double.IsNaN(e) || System.Double.IsNaN(g)) {
            return null;
          }
          return new HslaColor(d, e, g, 1d);
        }
        return null;
      }
      return null;
    }
    private static System.Double ParsePercentage(System.String a) {
      // "50%" has its trailing % removed and gives 0.5; text without a trailing % gives 2.
      return StringUtil.lastIndexOf(a, "%") == a.Length - 1 ? NumberUtil.parseFloat(StringUtil.slice(a, 0, (double)(a.Length - 1))) / 100 : 2;
    }
  }
}
