/*
 * Treats a stack of donut-shaped points as one radial cluster. Its center, start angle, radius and
 * inner radius come from either the point given by GetTopPoint or the one given by _bottom, chosen
 * by whether the vertical or horizontal axis scale is reversed. The sweep is added up across the
 * points unless the axes are swapped. Coordinates for an angle and radius come from the point
 * whose angular span holds the angle when the plot has a point-space policy, and otherwise from
 * plain polar math around the cluster center.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class RadialStackClusterView : StackChartView, IRadialClusterView, IPointGroupView
  {
    public RadialStackClusterView(BarPlotView _plotView, List<IPointView> _points)
      : base(_plotView, _points)
    {
    }

    public IPoint2 _center()
    {
      return (GetTopPoint() as DonutPointView)._getCenter();
    }

    public double _startAngle()
    {
      if (_plotView()._verticalAxisView()._scaleModel._getReversed() == true)
        return (GetTopPoint() as DonutPointView)._getStartAngle();
      else
        return (_bottom() as DonutPointView)._getStartAngle();
    }

    public double _radius()
    {
      if (_plotView()._horizontalAxisView()._scaleModel._getReversed() == true)
        return (_bottom() as DonutPointView)._getRadius();
      else
        return (GetTopPoint() as DonutPointView)._getRadius();
    }

    public double _innerRadius()
    {
      if (_plotView()._horizontalAxisView()._scaleModel._getReversed() == true)
        return (GetTopPoint() as DonutPointView)._getInnerRadius();
      else
        return (_bottom() as DonutPointView)._getInnerRadius();
    }

    public double _sweep()
    {
      // With swapped axes only the top point's sweep is used. Otherwise the sweeps of all points
      // are summed, so three points of 0.5, 0.3 and 0.2 radians give 1.0.
      if (_plotView()._getSwapAxes() == true)
        return (GetTopPoint() as DonutPointView)._getSweepAngle();
      else
      {
        var _ = 0.0;

        foreach (var point in _points())
          _ += (point as DonutPointView)._getSweepAngle();

        return _;
      }
    }

    public IPoint2 _getPointCoordOnStackRadialBarCluster(double radians, double radius)
    {
      var _ = null as IPoint2;

      // A zero radius becomes 0.01, so the polar branch below never returns the center itself.
      if (radius == 0)
        radius = 0.01;

      // In this branch the result stays null when no point's span contains the angle.
      if ((_plotView() as BarPlotView)._getPointSpacePolicy() != null)
      {
        var point = FindPointAtAngle(radians);

        if (point != null)
          _ = point._getPointCoordOnDonutShape(radians, radius);
      }
      else
      {
        var center = _center();

        _ = GeometryFactory.buildPoint(
          center.x + MathHelper.cos(radians) * radius,
          center.y + MathHelper.sin(radians) * radius);
      }

      return _;
    }

    private DonutPointView FindPointAtAngle(double radians)
    {
      foreach (var point in _points())
      {
        var or = point as DonutPointView;

        var y = or._getStartAngle() + or._getSweepAngle();

        // Both span ends are inclusive, so with spans 0–1 and 1–2 an angle of exactly 1 matches
        // the earlier point in list order.
        if (or._getStartAngle() <= radians && radians <= y)
          return or;
      }

      return null;
    }
  }
}
