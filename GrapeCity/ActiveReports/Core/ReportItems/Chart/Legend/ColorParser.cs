/*
 * Turns a CSS color string into a color object by trying the RGBA parser, then the HSLA parser,
 * and returning the first non-null result, or null when neither matches.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  internal class ColorParser {
    public static IColorBase _buildNativeColorFromCss(System.String a) {
      // Null must return here because the HSLA parser calls IndexOf on its input.
      if(a != null) {
      }
      else {
        return null;
      }
      var b = RgbaColorParser._buildRgbaNativeColorFromCss(a);
      if(b == null) {
      }
      else {
        return b;
      }
      var c = HslaColorParser._buildHslaNativeColorFromCss(a);
      if(c == null) {
      }
      else {
        return c;
      }
      return null;
    }
  }
}
