/*
 * Overrides the tick lookup for radial labels. The returned distance follows the straight chord
 * between the two axis ticks around the angle, rather than the circle of the axis radius.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using System.Collections.Generic;
  using GrapeCity.DataVisualization.Rendering;
  using GrapeCity.DataVisualization.Utilities;

  internal class RadialTickLabelView<TPoint, TLabel> : RadialLabelView<TPoint, TLabel> where TPoint : IChartPointView where TLabel : DataLabelModel
  {
    public RadialTickLabelView(TPoint point, ITextContent content, TLabel label)
        : base(point, content, label)
    {
    }

    protected override double? FindTickValue(IRadialAxisView axis, double angle)
    {
      if (axis == null)
      {
        return default(double?);
      }

      double startAngle = axis._startAngle();
      double endAngle = startAngle + axis._sweep;

      // Angles outside the axis sweep give null.
      if (angle < startAngle || angle > endAngle)
      {
        return default(double?);
      }

      List<double> ticks = axis._scaleModel._ticks();
      int index = 0;
      double? value;
      double lowerIndex = 0;
      double upperIndex = ticks.Count - 1;

      // Ticks are scanned in order for the first one whose mapped value exceeds the angle.
      // lowerIndex keeps the last tick at or below the angle, and if no tick exceeds it,
      // upperIndex stays at the last tick.
      for (; index < ticks.Count; index++)
      {
        double tick = ticks[index];

        value = axis._scaleModel._value(tick);
        if (value > angle)
        {
          upperIndex = index;
          break;
        }

        lowerIndex = index;
      }

      value = axis._scaleModel._value(ArrayExtensions.Get<double>(ticks, lowerIndex));
      double lowerValue = (double)value;
      value = axis._scaleModel._value(ArrayExtensions.Get<double>(ticks, upperIndex));
      double upperValue = (double)value;
      double span = upperValue - lowerValue;
      // The chord's distance from the centre is radius times cos(span/2), and that is divided by
      // the cosine of the angle's offset from the chord midpoint. Example: ticks mapped to 0 and a
      // quarter turn with the angle at an eighth turn give offset 0 and about 0.707 × radius. At
      // the lower tick itself the offset is an eighth turn, which gives exactly the radius.
      double result = MathHelper.cos(span / 2) / MathHelper.cos(MathHelper.abs(upperValue - angle - (span / 2))) * axis._radius;
      return result;
    }
  }
}
