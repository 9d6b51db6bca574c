/*
 * Compares two markers by their symbol styles. It checks reference identity, then fill and stroke
 * colours, the marker-level symbolSize, fill and stroke opacity, dash array and stroke width.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class SymbolDataPointStyleOptionEqualityComparer : IEquatable<IMarkerStyle>
  {
    public static readonly SymbolDataPointStyleOptionEqualityComparer _symbolDataPointStyleOptionEqualityComparer = new SymbolDataPointStyleOptionEqualityComparer();

    public bool _equalsWith(IMarkerStyle a, IMarkerStyle b)
    {
      StyleOption chartStyle1 = a != null ? a.symbolStyle : null;
      StyleOption chartStyle2 = b != null ? b.symbolStyle : null;
      // Two null symbol styles count as equal, including when both markers are null; exactly one
      // null counts as unequal.
      if (object.ReferenceEquals((object) chartStyle1, (object) chartStyle2))
        return true;
      if (chartStyle1 == null || chartStyle2 == null)
        return false;
      // symbolSize is read from the marker itself, not from its symbol style.
      double? symbolSize1 = a?.symbolSize;
      double? symbolSize2 = b?.symbolSize;
      if (!ColorOptionComparer._colorOptionEqualityComparer._equalsWith(chartStyle1.Fill, chartStyle2.Fill) || !ColorOptionComparer._colorOptionEqualityComparer._equalsWith(chartStyle1.stroke, chartStyle2.stroke) || (symbolSize1 != symbolSize2 || chartStyle1.fillOpacity != chartStyle2.fillOpacity) || (chartStyle1.strokeOpacity != chartStyle2.strokeOpacity || chartStyle1.strokeDasharray != chartStyle2.strokeDasharray))
        return false;
      return chartStyle1.strokeWidth == chartStyle2.strokeWidth;
    }
  }
}
