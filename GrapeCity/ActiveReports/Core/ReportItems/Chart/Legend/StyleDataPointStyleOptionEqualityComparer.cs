/*
 * Compares two marker styles by reference first. It then checks fill and stroke colours, the two
 * opacities, the dash array, the stroke width, the quadrangle style and finally the line style,
 * stopping at the first difference.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class StyleDataPointStyleOptionEqualityComparer : IEquatable<IMarkerStyle>
  {
    public static readonly StyleDataPointStyleOptionEqualityComparer _styleDataPointStyleOptionEqualityComparer = new StyleDataPointStyleOptionEqualityComparer();

    public bool _equalsWith(IMarkerStyle a, IMarkerStyle b)
    {
      if (object.ReferenceEquals((object) a, (object) b))
        return true;
      // A null style is not rejected up front: each of its properties reads as null and is weighed
      // against the other side's values.
      if (!ColorOptionComparer._colorOptionEqualityComparer._equalsWith(a?.fill, b?.fill) || !ColorOptionComparer._colorOptionEqualityComparer._equalsWith(a?.stroke, b?.stroke) || (a?.fillOpacity != b?.fillOpacity || a?.strokeOpacity != b?.strokeOpacity) || (a?.strokeDasharray != b?.strokeDasharray || a?.strokeWidth != b?.strokeWidth))
        return false;
      if (!QuadrangleOptionEqualityComparer._quadrangleOptionEqualityComparer._equalsWith(a?.quadrangleStyle, b?.quadrangleStyle))
        return false;
      StyleOption lineStyle1 = a?.lineStyle;
      StyleOption lineStyle2 = b?.lineStyle;
      return StyleOptionUtils._isStyleOptionEquals(lineStyle1, lineStyle2);
    }
  }
}
