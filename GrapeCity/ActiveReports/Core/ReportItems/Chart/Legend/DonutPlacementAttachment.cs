/*
 * Places annotations on donut slices when the axes are not swapped. The filter admits radial or
 * polygonal axis modes only without swapped axes, the opposite of DonutPositionAttachment, so for
 * a given view state at most one of the two applies. The queried item supplies a placement and a
 * position: Center anchors at the slice's middle, while other positions are resolved from the
 * placement onto a slice edge or arc. Each result carries an anchor on the donut, a direction and
 * normal built from the anchor angle, and the group's x/y direction at that angle.
 */
using System;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Components.Services;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class DonutPlacementAttachment : PointAttachmentAgent
  {
    private readonly DonutPointView seriesView;

    public override bool _filter(IInterfaceQueryable item)
    {
      GrapeCity.DataVisualization.Options.AxisMode axisMode = (this.SeriesView()._getPlotView() as CartesianPlotView3)._getAxisMode();
      if (axisMode != GrapeCity.DataVisualization.Options.AxisMode.Radial && axisMode != GrapeCity.DataVisualization.Options.AxisMode.Polygonal)
        return false;
      return !this.SeriesView()._getSwapAxes();
    }

    public override PointAttachmentInfo pointAttachmentInfo(IInterfaceQueryable item)
    {
      IAnnotationPositionModel positionModel = this._queryInterface(item, "com.grapecity.datavisualization.chart.standard.core.series.radar.featuretypes.iRadialLinePointAttachable") as IAnnotationPositionModel;
      if (positionModel != null)
        return this.GetAttachment(this.SeriesView(), positionModel.placement, positionModel.position);
      return (PointAttachmentInfo) null;
    }

    protected DonutPointView SeriesView()
    {
      return this.seriesView;
    }

    public DonutPlacementAttachment(DonutPointView view)
    {
      this.seriesView = view;
    }

    private PointAttachmentInfo GetAttachment(DonutPointView view, GrapeCity.DataVisualization.Options.Placement placement, GrapeCity.DataVisualization.Options.AnnotationPosition position)
    {
      if (position == GrapeCity.DataVisualization.Options.AnnotationPosition.Center)
      {
        Vector2D direction;
        Vector2D normal;
        // Angles are radians passed to Math.Cos and Math.Sin; the anchor sits at the slice's
        // mid-angle, which is the start plus half the sweep.
        double angle = view._getStartAngle() + view._getSweepAngle() / (double) 2;
        // A reversed radial vertical axis flips which of the two vectors, the radial direction or
        // the tangent normal, is reversed.
        if ((view._getCartesianSeriesView()._getCartesianGroupView()._verticalAxisView() as IRadialAxisView)._scaleModel._getReversed())
        {
          direction = VectorFactory._buildVector(Math.Cos(angle), Math.Sin(angle));
          normal = VectorFactory._buildVector(Math.Cos(angle + Math.PI / 2.0), Math.Sin(angle + Math.PI / 2.0))._reverse();
        }
        else
        {
          direction = VectorFactory._buildVector(Math.Cos(angle), Math.Sin(angle))._reverse();
          normal = VectorFactory._buildVector(Math.Cos(angle + Math.PI / 2.0), Math.Sin(angle + Math.PI / 2.0));
        }
        // Halfway between the radii: inner 40 and outer 100 give 70.
        double radius = view._getInnerRadius() + (view._getRadius() - view._getInnerRadius()) / 2.0;
        IPoint2 pointCoordOnDonutShape = view._getPointCoordOnDonutShape(angle, radius);
        DirectionPair xyDirection = ChartGeometryHelpers._getXYDirection(view._getCartesianSeriesView()._getCartesianGroupView(), new double?(angle));
        return new PointAttachmentInfo(pointCoordOnDonutShape, direction, normal, xyDirection.xDir, xyDirection.yDir);
      }
      return this.GetPlacementAttachment(view, placement);
    }

    private PointAttachmentInfo GetPlacementAttachment(DonutPointView view, GrapeCity.DataVisualization.Options.Placement placement)
    {
      Vector2D direction;
      Vector2D normal;
      double angle;
      IPoint2 pointCoordOnDonutShape;
      if (placement == GrapeCity.DataVisualization.Options.Placement.Auto || placement == GrapeCity.DataVisualization.Options.Placement.Top || placement == GrapeCity.DataVisualization.Options.Placement.Bottom)
      {
        // Top and Bottom fix the side directly; Auto uses Top when the point is positive and
        // Bottom otherwise.
        bool flag = placement == GrapeCity.DataVisualization.Options.Placement.Top;
        if (placement == GrapeCity.DataVisualization.Options.Placement.Auto)
          flag = view._isPositive();
        // With an unreversed axis, true selects the slice's end edge and false its start edge. A
        // reversed axis swaps them, so Bottom on a reversed axis lands on the end edge.
        if (!(view._getCartesianSeriesView()._getCartesianGroupView()._verticalAxisView() as IRadialAxisView)._scaleModel._getReversed() == flag)
        {
          angle = view._getStartAngle() + view._getSweepAngle();
          direction = VectorFactory._buildVector(Math.Cos(angle), Math.Sin(angle))._reverse();
          normal = VectorFactory._buildVector(Math.Cos(angle + Math.PI / 2.0), Math.Sin(angle + Math.PI / 2.0));
        }
        else
        {
          angle = view._getStartAngle();
          direction = VectorFactory._buildVector(Math.Cos(angle), Math.Sin(angle));
          normal = VectorFactory._buildVector(Math.Cos(angle + Math.PI / 2.0), Math.Sin(angle + Math.PI / 2.0))._reverse();
        }
        // The anchor sits midway between the inner and outer radius on the chosen edge.
        pointCoordOnDonutShape = view._getPointCoordOnDonutShape(angle, (view._getInnerRadius() + view._getRadius()) / 2.0);
      }
      else
      {
        // Left, Right and any other placement anchor at the mid-angle on either the outer or the
        // inner arc.
        angle = view._getStartAngle() + view._getSweepAngle() / 2.0;
        bool inside = placement == GrapeCity.DataVisualization.Options.Placement.Left;
        double radius;
        // This branch reads the horizontal axis's reversal, not the vertical one. Unreversed,
        // Right gives the outer arc with a tangent direction and radial normal, and Left gives the
        // inner arc with both vectors reversed.
        if (!(view._getCartesianSeriesView()._getCartesianGroupView()._horizontalAxisView() as IRadialAxisView)._scaleModel._getReversed() != inside)
        {
          radius = view._getRadius();
          direction = VectorFactory._buildVector(Math.Cos(angle + Math.PI / 2.0), Math.Sin(angle + Math.PI / 2.0));
          normal = VectorFactory._buildVector(Math.Cos(angle), Math.Sin(angle));
        }
        else
        {
          radius = view._getInnerRadius();
          direction = VectorFactory._buildVector(Math.Cos(angle + Math.PI / 2.0), Math.Sin(angle + Math.PI / 2.0))._reverse();
          normal = VectorFactory._buildVector(Math.Cos(angle), Math.Sin(angle))._reverse();
        }
        pointCoordOnDonutShape = view._getPointCoordOnDonutShape(angle, radius);
      }
      // The x/y direction is evaluated at whichever angle the branch chose.
      DirectionPair xyDirection = ChartGeometryHelpers._getXYDirection(view._getCartesianSeriesView()._getCartesianGroupView(), new double?(angle));
      return new PointAttachmentInfo(pointCoordOnDonutShape, direction, normal, xyDirection.xDir, xyDirection.yDir);
    }
  }
}
