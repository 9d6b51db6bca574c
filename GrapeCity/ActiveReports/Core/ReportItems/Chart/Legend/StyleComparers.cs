/*
 * Decides whether two chart styles are equal by comparing all seventeen of their properties, with
 * nulls handled first. Two nulls are equal, a single null is not, and the same reference returns
 * true at once. Fill and stroke colors are compared through ColorComparer, and every other
 * property uses ==.
 */
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
internal class StyleComparers : IEquatable<IStyle2>
{
    /// <summary>
    /// Shared instance; the comparer holds no state, so callers can reuse this one.
    /// </summary>
    public static readonly StyleComparers _styleEqualityComparer = new StyleComparers();
    public bool _equalsWith(IStyle2? a, IStyle2? b)
    {
        if (a == null && b == null)
        {
            return true;
        }
        if (a == null || b == null)
        {
            return false;
        }
        if (ReferenceEquals(a, b))
        {
            return true;
        }
        return (a.fillOpacity == b.fillOpacity) &&
               (ColorComparer._colorEqualityComparer._equalsWith(a.fill, b.fill)) &&
               (a.strokeOpacity == b.strokeOpacity) &&
               (ColorComparer._colorEqualityComparer._equalsWith(a.stroke, b.stroke)) &&
               (a.strokeWidth == b.strokeWidth) &&
               (a.strokeDasharray == b.strokeDasharray) &&
               (a.scalingStroke == b.scalingStroke) &&
               (a.fontFamily == b.fontFamily) &&
               (a.fontSize == b.fontSize) &&
               (a.fontWeight == b.fontWeight) &&
               (a.fontStyle == b.fontStyle) &&
               (a.textOpacity == b.textOpacity) &&
               (a.textFill == b.textFill) &&
               (a.textOverline == b.textOverline) &&
               (a.textLineThrough == b.textLineThrough) &&
               (a.textUnderline == b.textUnderline) &&
               (a.textWritingMode == b.textWritingMode);
    }
}
