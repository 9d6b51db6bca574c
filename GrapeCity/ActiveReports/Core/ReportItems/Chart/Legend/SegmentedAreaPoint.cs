/*
 * Immutable point holding nullable X and Y plus a negative-range flag; SegmentedAreaSeries reads
 * that flag on lower-boundary points to decide whether to split an area where its boundaries
 * cross.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class SegmentedAreaPoint : RangeAwarePoint, IPointCoordinates
  {
    private readonly double? x;
    private readonly double? y;
    private readonly bool hasNegativeRange;

    public SegmentedAreaPoint(double? x, double? y, bool hasNegativeRange)
    {
      this.x = x;
      this.y = y;
      this.hasNegativeRange = hasNegativeRange;
    }

    public bool _hasNegativeRange()
    {
      return hasNegativeRange;
    }

    public double? _getX()
    {
      return x;
    }

    public double? _getY()
    {
      return y;
    }
  }
}
