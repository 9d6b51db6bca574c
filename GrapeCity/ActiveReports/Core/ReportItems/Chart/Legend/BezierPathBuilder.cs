/*
 * Smooths a polyline of chart points into cubic Bezier curves and flattens them into sampled
 * points. The constructor first computes two control points for each gap between consecutive input
 * points, then samples each curve into its own segment list and into one flat point list. All
 * results are built once and afterwards only read. At the ends, neighbours wrap around the input
 * unless explicit begin and end points are given.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class BezierPathBuilder : ICurveData, IPointData, ISegmentedPathData
  {
    /// <summary>
    /// Optional point used as the neighbour before the first input point; when null, the last input
    /// point takes that role.
    /// </summary>
    private readonly IPoint2 controlPointBegin;
    private readonly IPoint2 controlPointEnd;

    /// <summary>
    /// Holds one list per gap between consecutive input points; each list starts at the gap's first
    /// point and ends at its second, so adjacent segments share an endpoint.
    /// </summary>
    private readonly List<List<double>> segmentXs = new List<List<double>>();
    private readonly List<List<double>> segmentYs = new List<List<double>>();

    public BezierPathBuilder(List<double> xs, List<double> ys, IPoint2 controlPointBegin = null, IPoint2 controlPointEnd = null)
    {
      this._originXs = xs;
      this._originYs = ys;
      // The sampling step grows with the point count: 10 points give 0.13, so each curve is tested
      // at seven parameters (0.13 to 0.91); from 77 points on, the step exceeds 1 and only the
      // endpoints remain.
      var averageStepSize = 0.013;
      var segmentLength = Math.Max(this._originXs.Count, this._originYs.Count) * averageStepSize;

      this.controlPointBegin = controlPointBegin;
      this.controlPointEnd = controlPointEnd;
      this._controlPoints = GetControlPoints(this._originXs, this._originYs, this.controlPointBegin, this.controlPointEnd);

      this._xs = new List<double>();
      this._ys = new List<double>();

      DivideSlice(this._originXs, this._originYs, this._xs, this._ys, this.segmentXs, this.segmentYs, this._controlPoints, segmentLength);
    }

    public List<double> _originXs { get; private set; }

    public List<double> _originYs { get; private set; }

    public List<List<double>> _controlPoints { get; private set; }

    public List<double> _xs { get; private set; }

    public List<double> _ys { get; private set; }

    public List<List<double>> _getSegmentXs()
    {
      return segmentXs;
    }

    public List<List<double>> _getSegmentYs()
    {
      return segmentYs;
    }

    /// <summary>
    /// n input points yield n-1 segments, so this is zero for an empty or single-point input.
    /// </summary>
    public double _getSegmentCount()
    {
      return Math.Max(segmentXs.Count, segmentYs.Count);
    }

    public bool _isEmpty()
    {
      return (segmentXs.every(element => element.Count <= 0) && segmentYs.every(element => element.Count <= 0));
    }

    /// <summary>
    /// Returns count-1 entries. Entry i-1 is [right control of point i-1, left control of point i]
    /// as x,y pairs; each right control waits in beforeX/beforeY for the next iteration.
    /// </summary>
    private List<List<double>> GetControlPoints(List<double> xs, List<double> ys, IPoint2 controlPointBegin = null, IPoint2 controlPointEnd = null)
    {
      var result = new List<List<double>>();
      var tension = 0.4;

      var count = Math.Max(xs.Count, ys.Count);

      double beforeX = 0;
      double beforeY = 0;

      for (int i = 0; i < count; i += 1)
      {
        var currentDataX = xs.Get(i);
        var currentDataY = ys.Get(i);
        // The modulo wraps, so for i = 0 the previous point is the last one, and for the last i
        // the next point is the first.
        var prevDataX = xs.Get((i + count - 1) % count);
        var prevDataY = ys.Get((i + count - 1) % count);
        var nextDataX = xs.Get((i + 1) % count);
        var nextDataY = ys.Get((i + 1) % count);

        if (i == 0 && controlPointBegin != null)
        {
          prevDataX = controlPointBegin.x;
          prevDataY = controlPointBegin.y;
        }
        if (i == count - 1 && controlPointEnd != null)
        {
          nextDataX = controlPointEnd.x;
          nextDataY = controlPointEnd.y;
        }

        // midpoints towards the previous and the next point
        var x1 = (currentDataX + prevDataX) / 2;
        var y1 = (currentDataY + prevDataY) / 2;
        var x2 = (currentDataX + nextDataX) / 2;
        var y2 = (currentDataY + nextDataY) / 2;

        // weight = dLeft / (dLeft + dRight)
        var dLeft = Math.Sqrt(Math.Pow((currentDataX - prevDataX), 2) + Math.Pow((currentDataY - prevDataY), 2));
        var dRight = Math.Sqrt(Math.Pow((currentDataX - nextDataX), 2) + Math.Pow((currentDataY - nextDataY), 2));
        // Splits the midpoint line by neighbour distance: dLeft 1 and dRight 3 give 0.25, placing
        // xcpo a quarter of the way from x1 to x2.
        var weight = dLeft / (dLeft + dRight);

        var xcpo = x1 + (x2 - x1) * weight;
        var ycpo = y1 + (y2 - y1) * weight;

        // xcpo + (currentDataX - xcpo) reduces to the current point, so this shifts the midpoint
        // line through the point and keeps tension times its left half.
        var leftX = xcpo + (currentDataX - xcpo) + (x1 - xcpo) * tension;
        var leftY = ycpo + (currentDataY - ycpo) + (y1 - ycpo) * tension;
        var rightX = xcpo + (currentDataX - xcpo) + (x2 - xcpo) * tension;
        var rightY = ycpo + (currentDataY - ycpo) + (y2 - ycpo) * tension;

        // dl = length from the left control point to the point
        // dr = length from the point to the right control point
        // factor = dl / dr
        var dl = Math.Sqrt(Math.Pow((currentDataX - leftX), 2) + Math.Pow((currentDataY - leftY), 2));
        var dr = Math.Sqrt(Math.Pow((currentDataX - rightX), 2) + Math.Pow((currentDataY - rightY), 2));

        var factor = dl / dr;
        // factor is NaN or 0 when the left control coincides with the point, and clamping is
        // skipped then.
        if (!Double.IsNaN(factor) && factor != 0)
        {
          // The left control is kept within the box spanned by the point and its previous
          // neighbour. The right control is then mirrored through the point at ratio 1/factor and
          // clamped. Finally the left is re-mirrored, so both controls stay collinear with the
          // point and do not pass a neighbour's value.
          leftX = Clamp(leftX, currentDataX, prevDataX);
          leftY = Clamp(leftY, currentDataY, prevDataY);

          rightX = currentDataX + (currentDataX - leftX) / factor;
          rightY = currentDataY + (currentDataY - leftY) / factor;

          rightX = Clamp(rightX, currentDataX, nextDataX);
          rightY = Clamp(rightY, currentDataY, nextDataY);

          leftX = currentDataX - (rightX - currentDataX) * factor;
          leftY = currentDataY - (rightY - currentDataY) * factor;
        }

        if (i != 0)
        {
          result.Append(new List<double> { beforeX, beforeY, leftX, leftY });
        }

        beforeX = rightX;
        beforeY = rightY;
      }

      return result;
    }

    /// <summary>
    /// Limits a to the range between b and c in either order: Clamp(5, 2, 4) is 4.
    /// </summary>
    double Clamp(double a, double b, double c)
    {
      var value = Math.Min(b, c);
      var value2 = Math.Max(b, c);

      if (a < value)
        a = value;
      if (a > value2)
        a = value2;

      return a;
    }

    private void DivideSlice(List<double> xs, List<double> ys, List<double> pointXs, List<double> pointYs, List<List<double>> outSegmentXs, List<List<double>> outSegmentYs,
                             List<List<double>> controlPoints, double stepSize)
    {
      // A single point adds itself to the flat lists but creates no segment.
      if (xs.Count <= 0 && ys.Count <= 0) { return; }
      var count = Math.Max(xs.Count, ys.Count) - 1;

      var segmentX = new List<double> { };
      var segmentY = new List<double> { };

      segmentX.Append(xs.Get(0));
      segmentY.Append(ys.Get(0));
      pointXs.Append(xs.Get(0));
      pointYs.Append(ys.Get(0));

      for (int i = 0; i < count; i++)
      {
        var p1x = xs.Get(i);
        var p1y = ys.Get(i);

        var p2x = xs.Get(i + 1);
        var p2y = ys.Get(i + 1);

        var cp1x = controlPoints.Get(i).Get(0);
        var cp1y = controlPoints.Get(i).Get(1);

        var cp2x = controlPoints.Get(i).Get(2);
        var cp2y = controlPoints.Get(i).Get(3);

        var lastX = p1x;
        var lastY = p1y;

        for (var step = stepSize; step < 1; step += stepSize)
        {
          var x = this.getCurvePoint(step, p1x, cp1x, cp2x, p2x);
          var y = this.getCurvePoint(step, p1y, cp1y, cp2y, p2y);

          // A sample is kept only if it moved at least one unit on either axis from the last kept
          // point, which drops near-duplicates.
          if ((Math.Abs(lastX - x) >= 1) || (Math.Abs(lastY - y) >= 1))
          {
            segmentX.Append(x);
            segmentY.Append(y);

            pointXs.Append(x);
            pointYs.Append(y);

            lastX = x;
            lastY = y;
          }
        }
        // The gap's end point closes this segment, opens the next one, and enters the flat lists
        // once.
        segmentX.Append(p2x);
        segmentY.Append(p2y);

        outSegmentXs.Append(segmentX);
        outSegmentYs.Append(segmentY);

        segmentX = new List<double> { };
        segmentY = new List<double> { };

        segmentX.Append(p2x);
        segmentY.Append(p2y);

        pointXs.Append(p2x);
        pointYs.Append(p2y);
      }
    }

    /// <summary>
    /// Cubic Bezier in Bernstein form on one axis; at step 0.5 it gives (y1 + 3·controlPoint1 +
    /// 3·controlPoint2 + y2) / 8.
    /// </summary>
    private double getCurvePoint(double step, double y1, double controlPoint1, double controlPoint2, double y2)
    {
      return Math.Pow((1 - step), 3) * y1 + 3 * Math.Pow((1 - step), 2) * step * controlPoint1 +
             3 * (1 - step) * Math.Pow(step, 2) * controlPoint2 + Math.Pow(step, 3) * y2;
    }
  }
}
