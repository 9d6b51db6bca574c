/*
 * Places annotations on donut slices when the axes are swapped, the complement of
 * DonutPlacementAttachment's filter. Only the item's position is used, not its placement. The
 * position selects a radius along the slice's mid-angle, and the resulting point is returned with
 * the group's x/y direction as both the facing pair and the axis pair.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Svg;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class DonutPositionAttachment : PointAttachmentAgent
  {
    private readonly DonutPointView seriesView;

    public override bool _filter(IInterfaceQueryable item)
    {
      GrapeCity.DataVisualization.Options.AxisMode axisMode = (this.SeriesView()._getPlotView() as CartesianPlotView3)._getAxisMode();
      if (axisMode != GrapeCity.DataVisualization.Options.AxisMode.Radial && axisMode != GrapeCity.DataVisualization.Options.AxisMode.Polygonal)
        return false;
      // Accepted only in radial or polygonal axis modes with swapped axes.
      return this.SeriesView()._getSwapAxes();
    }

    public override PointAttachmentInfo pointAttachmentInfo(IInterfaceQueryable item)
    {
      IAnnotationPositionModel positionModel = this._queryInterface(item, "com.grapecity.datavisualization.chart.standard.core.series.radar.featuretypes.iRadialLinePointAttachable") as IAnnotationPositionModel;
      if (positionModel != null)
        return this.GetPositionAttachment(this.SeriesView(), positionModel.position);
      return (PointAttachmentInfo) null;
    }

    private PointAttachmentInfo GetPositionAttachment(DonutPointView view, GrapeCity.DataVisualization.Options.AnnotationPosition position)
    {
      double angle = view._getStartAngle() + view._getSweepAngle() / 2.0;
      double radius;
      // Center uses the midpoint of the two radii, Inner the inner radius, and every other
      // position the outer radius; inner 30 and outer 90 give 60 at Center.
      if (position == GrapeCity.DataVisualization.Options.AnnotationPosition.Center)
      {
        radius = view._getInnerRadius() + (view._getRadius() - view._getInnerRadius()) / 2.0;
      }
      else
      {
        if (position == GrapeCity.DataVisualization.Options.AnnotationPosition.Inner)
          radius = view._getInnerRadius();
        else
          radius = view._getRadius();
      }
      IPoint2 pointCoordOnDonutShape = view._getPointCoordOnDonutShape(angle, radius);
      DirectionPair xyDirection = ChartGeometryHelpers._getXYDirection(view._getCartesianSeriesView()._getCartesianGroupView(), new double?(angle));
      // The same x/y pair fills both direction slots.
      return new PointAttachmentInfo(pointCoordOnDonutShape, xyDirection.xDir, xyDirection.yDir, xyDirection.xDir, xyDirection.yDir);
    }

    protected DonutPointView SeriesView()
    {
      return this.seriesView;
    }

    public DonutPositionAttachment(DonutPointView view)
    {
      this.seriesView = view;
    }
  }
}
