/*
 * Keeps two polylines, each a run of (x, y) points along a horizontal base line at a given value,
 * and lets callers splice data runs into them and clip them to an x range. Both lines start as the
 * same two-point segment. The merge methods replace the part of a line covered by new data and add
 * interpolated points where the data starts and ends, so the line steps to the data and back. The
 * clip methods read a line between start and end and interpolate the edge points. One clip method
 * returns the raw points of pointLine; the other maps valueLine points to plot locations through
 * the PlotContext2 passed to the constructor.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class BaseLineBuilder : ChartSeriesBase
  {
    /// <summary>
    /// Context used only by GetLocation to turn valueLine points into plot locations.
    /// </summary>
    private readonly PlotContext2 plotContext;
    /// <summary>
    /// Line that _mergeBaseLinePoints edits and _getDataPointsOnBaseLine reads; each merge replaces
    /// the list instead of editing it in place.
    /// </summary>
    private List<IPoint2> pointLine;
    /// <summary>
    /// Line that _mergeDataValuesToBaseLine edits and _getLocationsOnBaseLine reads, kept apart
    /// from pointLine so the two kinds of merge do not mix.
    /// </summary>
    private List<IPoint2> valueLine;

    /// <summary>
    /// Both lines start as two points at y = value, with the same two embedded x bounds, and are
    /// built as separate lists so a merge into one leaves the other unchanged.
    /// </summary>
    public BaseLineBuilder(PlotContext2 context, double value)
    {
      plotContext = context;
      valueLine = new List<IPoint2>()
      {
        GeometryFactory.buildPoint(EmbeddedArrays.GetDouble(55), value),
        GeometryFactory.buildPoint(EmbeddedArrays.GetDouble(31), value)
      };
      pointLine = new List<IPoint2>()
      {
        GeometryFactory.buildPoint(EmbeddedArrays.GetDouble(55), value),
        GeometryFactory.buildPoint(EmbeddedArrays.GetDouble(31), value)
      };
    }

    /// <summary>
    /// Clips pointLine to [start, end] and returns copies of the points, so callers cannot change
    /// the stored line. The scan reads the line in stored order, left to right by x. Example: line
    /// (0,0),(10,10), start 2, end 6: (0,0) is skipped; at (10,10), which is past end, the empty
    /// result first gets (2,2) interpolated from (0,0), then (6,6) at end, giving (2,2),(6,6).
    /// </summary>
    public List<IPoint2> _getDataPointsOnBaseLine(double start, double end)
    {
      List<IPoint2> result = new List<IPoint2>();
      bool done = false;
      int index = 0;
      List<IPoint2> line = this.pointLine;
      while (index < line.Count)
      {
        IPoint2 point = line[index];
        // Points left of start are skipped, and once done is set nothing more is added.
        if (!done && !(point.x < start))
        {
          if (point.x == start)
          {
            IPoint2 next = null;
            if (index < line.Count - 1)
              next = line[index + 1];
            // When several points share x == start (a vertical step), only the last of them is
            // kept, because each earlier one has a next point at the same x.
            if (next == null || next.x > start)
              ArrayExtensions.Append<IPoint2>(result, new IPoint2[1] { point.clone() });
          }
          else if (start < point.x && point.x < end)
          {
            // The first point found inside the range gets a start edge point, placed on the
            // segment from the previous point, but only if that point lies left of start.
            if (result.Count <= 0)
            {
              IPoint2 previous = null;
              if (index > 0)
                previous = line[index - 1];
              if (previous != null && previous.x < start)
                ArrayExtensions.Append<IPoint2>(result, new IPoint2[1]
                {
                  GeometryFactory.buildPoint(start, (point.y - previous.y) / (point.x - previous.x) * (start - previous.x) + previous.y)
                });
              else if (line.Count <= 0)
                throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode) EmbeddedArrays.GetInt(41), new object[0]);
            }
            // Points strictly inside the range are always copied.
            ArrayExtensions.Append<IPoint2>(result, new IPoint2[1] { point.clone() });
          }
          else if (point.x == end)
          {
            if (result.Count <= 0)
            {
              IPoint2 previous = null;
              if (index > 0)
                previous = line[index - 1];
              if (previous != null && previous.x < start)
                ArrayExtensions.Append<IPoint2>(result, new IPoint2[1]
                {
                  GeometryFactory.buildPoint(start, (point.y - previous.y) / (point.x - previous.x) * (start - previous.x) + previous.y)
                });
              else if (line.Count <= 0)
                throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode) EmbeddedArrays.GetInt(41), new object[0]);
            }
            IPoint2 before = null;
            if (index > 0)
              before = line[index - 1];
            // When several points share x == end, only the first is kept, because it is the only
            // one whose previous point lies left of end; it ends the scan.
            if (before == null || before.x < end)
            {
              ArrayExtensions.Append<IPoint2>(result, new IPoint2[1] { point.clone() });
              done = true;
            }
          }
          else if (end < point.x)
          {
            // The first point past end may still have to add a start edge if nothing was added
            // yet, as when the whole range lies within one segment.
            if (result.Count <= 0)
            {
              IPoint2 previous = null;
              if (index > 0)
                previous = line[index - 1];
              if (previous != null && previous.x < start)
                ArrayExtensions.Append<IPoint2>(result, new IPoint2[1]
                {
                  GeometryFactory.buildPoint(start, (point.y - previous.y) / (point.x - previous.x) * (start - previous.x) + previous.y)
                });
              else if (line.Count <= 0)
                throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode) EmbeddedArrays.GetInt(41), new object[0]);
            }
            IPoint2 before = null;
            if (index > 0)
              before = line[index - 1];
            // The end edge is interpolated on the segment that crosses end, and the scan stops. If
            // the previous point is not left of end, nothing is added.
            if (before != null && before.x < end)
            {
              ArrayExtensions.Append<IPoint2>(result, new IPoint2[1]
              {
                GeometryFactory.buildPoint(end, (point.y - before.y) / (point.x - before.x) * (end - before.x) + before.y)
              });
              done = true;
            }
            else if (line.Count <= 0)
              throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode) EmbeddedArrays.GetInt(41), new object[0]);
          }
        }
        // The loop keeps running after done is set, but the !done check skips every later point.
        ++index;
      }
      return result;
    }

    /// <summary>
    /// Same clipping rules as _getDataPointsOnBaseLine, but on valueLine. Each kept or interpolated
    /// point is passed through GetLocation, and points it maps to null are dropped. So the result
    /// can have fewer entries than the clipped line, or none.
    /// </summary>
    public List<IPointCoordinates> _getLocationsOnBaseLine(double start, double end)
    {
      List<IPoint2> line = this.valueLine;
      List<IPointCoordinates> result = new List<IPointCoordinates>();
      bool done = false;
      for (int index = 0; index < line.Count; ++index)
      {
        IPoint2 point = ArrayExtensions.Get<IPoint2>(line, index);
        if (!done && !(point.x < start))
        {
          if (point.x == start)
          {
            IPoint2 next = null;
            if (index < line.Count - 1)
              next = ArrayExtensions.Get<IPoint2>(line, index + 1);
            if (next == null || next.x > start)
            {
              // Only the last of the points that share x == start is mapped, as in the point
              // version.
              IPointCoordinates location = this.GetLocation(point.x, point.y, this.plotContext);
              if (location != null)
                ArrayExtensions.Append<IPointCoordinates>(result, new IPointCoordinates[1] { location });
            }
          }
          else if (start < point.x && point.x < end)
          {
            if (result.Count <= 0)
            {
              IPoint2 previous = null;
              if (index > 0)
                previous = ArrayExtensions.Get<IPoint2>(line, index - 1);
              // The start edge y is linear interpolation, for example previous (0,0), point
              // (10,10), start 2 gives y = 1 * 2 + 0 = 2.
              if (previous != null && previous.x < start)
              {
                double x = start;
                double y = (point.y - previous.y) / (point.x - previous.x) * (start - previous.x) + previous.y;
                IPointCoordinates edge = this.GetLocation(x, y, this.plotContext);
                if (edge != null)
                  ArrayExtensions.Append<IPointCoordinates>(result, new IPointCoordinates[1] { edge });
              }
              else if (line.Count <= 0)
                throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode) EmbeddedArrays.GetInt(41), new object[0]);
            }
            IPointCoordinates location = this.GetLocation(point.x, point.y, this.plotContext);
            if (location != null)
              ArrayExtensions.Append<IPointCoordinates>(result, new IPointCoordinates[1] { location });
          }
          else if (point.x == end)
          {
            if (result.Count <= 0)
            {
              IPoint2 previous = null;
              if (index > 0)
                previous = ArrayExtensions.Get<IPoint2>(line, index - 1);
              if (previous != null && previous.x < start)
              {
                double x = start;
                double y = (point.y - previous.y) / (point.x - previous.x) * (start - previous.x) + previous.y;
                IPointCoordinates edge = this.GetLocation(x, y, this.plotContext);
                if (edge != null)
                  ArrayExtensions.Append<IPointCoordinates>(result, new IPointCoordinates[1] { edge });
              }
              else if (line.Count <= 0)
                throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode) EmbeddedArrays.GetInt(41), new object[0]);
            }
            IPoint2 before = null;
            if (index > 0)
              before = ArrayExtensions.Get<IPoint2>(line, index - 1);
            // A point at end is mapped only if the point before it lies left of end. It sets done
            // even when GetLocation returns null.
            if (before == null || before.x < end)
            {
              IPointCoordinates location = this.GetLocation(point.x, point.y, this.plotContext);
              if (location != null)
                ArrayExtensions.Append<IPointCoordinates>(result, new IPointCoordinates[1] { location });
              done = true;
            }
          }
          else if (end < point.x)
          {
            if (result.Count <= 0)
            {
              IPoint2 previous = null;
              if (index > 0)
                previous = ArrayExtensions.Get<IPoint2>(line, index - 1);
              if (previous != null && previous.x < start)
              {
                double x = start;
                double y = (point.y - previous.y) / (point.x - previous.x) * (start - previous.x) + previous.y;
                IPointCoordinates edge = this.GetLocation(x, y, this.plotContext);
                if (edge != null)
                  ArrayExtensions.Append<IPointCoordinates>(result, new IPointCoordinates[1] { edge });
              }
              else if (line.Count <= 0)
                throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode) EmbeddedArrays.GetInt(41), new object[0]);
            }
            IPoint2 before = null;
            if (index > 0)
              before = ArrayExtensions.Get<IPoint2>(line, index - 1);
            // The end edge is computed in data units and then mapped; done is set even if the
            // mapping returns null.
            if (before != null && before.x < end)
            {
              double x = end;
              double y = (point.y - before.y) / (point.x - before.x) * (end - before.x) + before.y;
              IPointCoordinates edge = this.GetLocation(x, y, this.plotContext);
              if (edge != null)
                ArrayExtensions.Append<IPointCoordinates>(result, new IPointCoordinates[1] { edge });
              done = true;
            }
            else if (line.Count <= 0)
              throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode) EmbeddedArrays.GetInt(41), new object[0]);
          }
        }
      }
      return result;
    }

    /// <summary>
    /// Splices points into pointLine. Line points left of points[0].x are copied, points is
    /// inserted as a whole, line points strictly between its first and last x are dropped, and edge
    /// points are interpolated at both ends. Example: line (0,5),(10,5), points (2,7),(4,8) gives
    /// (0,5),(2,5),(2,7),(4,8),(4,5),(10,5).
    /// </summary>
    public void _mergeBaseLinePoints(List<IPoint2> points)
    {
      // An empty list leaves the line unchanged.
      if (points.Count <= 0)
        return;
      List<IPoint2> merged = new List<IPoint2>();
      bool inserted = false;
      // inserted marks that points has been added; closing stays true until the right-hand edge
      // has been handled.
      bool closing = true;
      List<IPoint2> line = this.pointLine;
      IPoint2 first = ArrayExtensions.Get<IPoint2>(points, 0);
      IPoint2 last = ArrayExtensions.Get<IPoint2>(points, points.Count - 1);
      for (int index = 0; index < line.Count; ++index)
      {
        IPoint2 point = ArrayExtensions.Get<IPoint2>(line, index);
        // If no line point reaches first.x, points is never inserted and the line is rebuilt as a
        // plain copy.
        if (point.x < first.x)
        {
          ArrayExtensions.Append<IPoint2>(merged, new IPoint2[1] { point.clone() });
        }
        else if (point.x == first.x)
        {
          if (!inserted)
          {
            // A line point at first.x is kept only when its y differs, which avoids a duplicate
            // point where the data starts on the line.
            if (point.y != first.y)
              ArrayExtensions.Append<IPoint2>(merged, new IPoint2[1] { point.clone() });
            ArrayExtensions.Append<IPoint2>(merged, ArrayExtensions.toArray<IPoint2>(points));
            inserted = true;
          }
        }
        else if (!inserted && first.x < point.x)
        {
          IPoint2 previous = null;
          if (index > 0)
            previous = ArrayExtensions.Get<IPoint2>(line, index - 1);
          // Without a previous point left of first.x, as when the line's first point is already
          // past it, no left edge is added and the data starts at its own first point.
          if (previous != null && previous.x < first.x)
            ArrayExtensions.Append<IPoint2>(merged, new IPoint2[1]
            {
              GeometryFactory.buildPoint(first.x, (point.y - previous.y) / (point.x - previous.x) * (first.x - previous.x) + previous.y)
            });
          ArrayExtensions.Append<IPoint2>(merged, ArrayExtensions.toArray<IPoint2>(points));
          inserted = true;
        }
        // Runs on the same pass as the insertion, so a line point at last.x is checked right after
        // points is added.
        if (inserted && point.x == last.x)
        {
          if (closing)
          {
            IPoint2 next = null;
            if (index < line.Count - 1)
              next = ArrayExtensions.Get<IPoint2>(line, index + 1);
            // A line point at last.x is kept only if it differs in y from last and the line goes
            // on to a different x. If it is the line's final point, it is neither kept nor does it
            // close the right edge.
            if (next != null && next.x != last.x)
            {
              if (point.y != last.y)
                ArrayExtensions.Append<IPoint2>(merged, new IPoint2[1] { point.clone() });
              closing = false;
            }
          }
        }
        else if (inserted && last.x < point.x)
        {
          if (closing)
          {
            IPoint2 previous = null;
            if (index > 0)
              previous = ArrayExtensions.Get<IPoint2>(line, index - 1);
            // The right edge is interpolated on the segment that crosses last.x, for example (0,5)
            // to (10,5) at x 4 gives (4,5).
            if (previous != null && previous.x < last.x)
              ArrayExtensions.Append<IPoint2>(merged, new IPoint2[1]
              {
                GeometryFactory.buildPoint(last.x, (point.y - previous.y) / (point.x - previous.x) * (last.x - previous.x) + previous.y)
              });
            closing = false;
          }
          // Every line point right of last.x is copied after the edge.
          ArrayExtensions.Append<IPoint2>(merged, new IPoint2[1] { point.clone() });
        }
      }
      // The line is swapped for the new list, so lists that earlier clip calls returned are not
      // affected.
      this.pointLine = merged;
    }

    /// <summary>
    /// Does the same splice as _mergeBaseLinePoints on valueLine, taking the data as two parallel
    /// lists of x and y.
    /// </summary>
    public void _mergeDataValuesToBaseLine(List<double> xValues, List<double> yValues)
    {
      // The number of pairs used is the value MathHelper.hux returns for the two list lengths;
      // AppendValues uses the same count, so the edge values read below and the inserted run
      // agree.
      double count = MathHelper.hux(xValues.Count, yValues.Count);
      if (count <= 0.0)
        return;
      List<IPoint2> merged = new List<IPoint2>();
      bool inserted = false;
      bool closing = true;
      List<IPoint2> line = this.valueLine;
      double firstX = ArrayExtensions.Get<double>(xValues, 0);
      double firstY = ArrayExtensions.Get<double>(yValues, 0);
      // The right-hand edge is the pair at position count - 1, not the last entry of a longer
      // list.
      double lastX = ArrayExtensions.Get<double>(xValues, count - 1.0);
      double lastY = ArrayExtensions.Get<double>(yValues, count - 1.0);
      for (int index = 0; index < line.Count; ++index)
      {
        IPoint2 point = ArrayExtensions.Get<IPoint2>(line, index);
        if (point.x < firstX)
        {
          ArrayExtensions.Append<IPoint2>(merged, new IPoint2[1] { point.clone() });
        }
        else if (point.x == firstX)
        {
          if (!inserted)
          {
            if (point.y != firstY)
              ArrayExtensions.Append<IPoint2>(merged, new IPoint2[1] { point.clone() });
            // Inserts every pair at once; line points that share firstX but have the same y are
            // dropped to avoid a duplicate.
            this.AppendValues(merged, xValues, yValues);
            inserted = true;
          }
        }
        else if (!inserted && firstX < point.x)
        {
          IPoint2 previous = null;
          if (index > 0)
            previous = ArrayExtensions.Get<IPoint2>(line, index - 1);
          if (previous != null && previous.x < firstX)
            ArrayExtensions.Append<IPoint2>(merged, new IPoint2[1]
            {
              GeometryFactory.buildPoint(firstX, (point.y - previous.y) / (point.x - previous.x) * (firstX - previous.x) + previous.y)
            });
          this.AppendValues(merged, xValues, yValues);
          inserted = true;
        }
        if (inserted && point.x == lastX)
        {
          if (closing)
          {
            IPoint2 next = null;
            if (index < line.Count - 1)
              next = ArrayExtensions.Get<IPoint2>(line, index + 1);
            if (next != null && next.x != lastX)
            {
              if (point.y != lastY)
                ArrayExtensions.Append<IPoint2>(merged, new IPoint2[1] { point.clone() });
              closing = false;
            }
          }
        }
        else if (inserted && lastX < point.x)
        {
          if (closing)
          {
            IPoint2 previous = null;
            if (index > 0)
              previous = ArrayExtensions.Get<IPoint2>(line, index - 1);
            if (previous != null && previous.x < lastX)
              ArrayExtensions.Append<IPoint2>(merged, new IPoint2[1]
              {
                GeometryFactory.buildPoint(lastX, (point.y - previous.y) / (point.x - previous.x) * (lastX - previous.x) + previous.y)
              });
            closing = false;
          }
          ArrayExtensions.Append<IPoint2>(merged, new IPoint2[1] { point.clone() });
        }
      }
      // As in the point version, if no line point reaches firstX the values are not inserted and
      // valueLine is only copied.
      this.valueLine = merged;
    }

    /// <summary>
    /// Adds points built from the x and y lists, pairing entries by position, in list order.
    /// </summary>
    private void AppendValues(List<IPoint2> target, List<double> xValues, List<double> yValues)
    {
      double count = MathHelper.hux(xValues.Count, yValues.Count);
      for (int index = 0; index < count; ++index)
        ArrayExtensions.Append<IPoint2>(target, new IPoint2[1]
        {
          GeometryFactory.buildPoint(ArrayExtensions.Get<double>(xValues, index), ArrayExtensions.Get<double>(yValues, index))
        });
    }

    /// <summary>
    /// Maps a data point to plot coordinates through the context; returns null when the context
    /// gives no value, and callers then skip the point.
    /// </summary>
    private IPointCoordinates GetLocation(double x, double y, PlotContext2 context)
    {
      IPoint2 value = context._getDataPointAxisValue(new double?(x), new double?(y));
      if (value != null)
        return new PlotPoint(new double?(value.x), new double?(value.y));
      return null;
    }
  }
}
