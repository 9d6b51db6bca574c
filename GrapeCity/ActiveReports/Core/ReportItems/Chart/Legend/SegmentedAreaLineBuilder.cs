/*
 * Turns a list of points into line data for an area shape. Points whose X or Y is missing or NaN
 * are dropped. The optional start and end points are added at the ends unless they repeat the
 * first or last kept point. The result is tagged with a line type taken from the LineAspect.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using System;
  using System.Collections.Generic;
  using System.Linq;

  using GrapeCity.DataVisualization.Options;

  internal class SegmentedAreaLineBuilder : AreaShapeBuilderBase
  {
    private readonly LineAspect lineAspect;
    private readonly bool flag;

    public SegmentedAreaLineBuilder(LineAspect aspect, bool flag)
    {
      lineAspect = aspect;
      this.flag = flag;
    }

    public ISegmentedPathData _buildAreaShapeSegmentedLine<TLocation>(AreaShapeBase shape, List<TLocation> points, IPoint2 start, IPoint2 end) where TLocation : IPointCoordinates
    {
      double count = default(double);
      // This returns before start and end are looked at, so start and end alone never produce
      // data: an empty list gives an empty SegmentedPath.
      if (points.Count <= 0)
      {
        var xSegments = new List<List<double>>();
        var ySegments = new List<List<double>>();
        return new SegmentedPath(xSegments, ySegments);
      }
      var xValues = new List<double>();
      var yValues = new List<double>();
      // Keeps only points with both coordinates present and not NaN, so xValues and yValues stay
      // the same length; for (1,2), (null,3), (4,NaN), (5,6) they become [1,5] and [2,6].
      ArrayExtensions.forEach<TLocation>(points, new Action<TLocation>(point =>
      {
        double? x = point._getX();
        double? y = point._getY();
        if (x.HasValue)
        {
          if (y.HasValue)
          {
            if (!NumberUtil.isNaN(x))
            {
              if (!NumberUtil.isNaN(y))
              {
                ArrayExtensions.Append<double>(xValues, x.Value);
                ArrayExtensions.Append<double>(yValues, y.Value);
              }
            }
          }
        }
      }));
      count = MathHelper.hux(xValues.Count, yValues.Count);
      if (start != null)
      {
        // Start is prepended when nothing was kept, or when it differs from the first kept point
        // in X or Y.
        if (count <= 0 || (count > 0 && (start.x != ArrayExtensions.Get<double>(xValues, 0) || start.y != ArrayExtensions.Get<double>(yValues, 0))))
        {
          ArrayExtensions.unshift<double>(xValues, start.x);
          ArrayExtensions.unshift<double>(yValues, start.y);
        }
      }
      if (end != null)
      {
        // count was taken before start was prepended, so when no points were kept both start and
        // end are added, giving a two-point line.
        if (count <= 0 || (count > 0 && (end.x != ArrayExtensions.Get<double>(xValues, xValues.Count - 1) || end.y != ArrayExtensions.Get<double>(yValues, yValues.Count - 1))))
        {
          ArrayExtensions.Append<double>(xValues, end.x);
          ArrayExtensions.Append<double>(yValues, end.y);
        }
      }
      return new SegmentedSeriesData(xValues, yValues, GetLineType(lineAspect), flag);
    }

    /// <summary>
    /// Step gives "step", Reverse gives "reverseStep", and any other aspect gives "polyline".
    /// </summary>
    private string GetLineType(LineAspect aspect)
    {
      if (aspect == LineAspect.Step)
      {
        return "step";
      }
      else if (aspect == LineAspect.Reverse)
      {
        return "reverseStep";
      }
      return "polyline";
    }
  }
}
