/*
 * Places annotations on sectors of a radial data point view. The item's position chooses a radius
 * along the sector's mid-angle. The anchor is computed directly from the view's center, with the
 * tangent as the x direction and the radial vector as the y direction.
 */
using System;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Svg;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class RadialPositionAttachment : PointAttachmentAgent
  {
    private readonly DataPointView seriesView;

    public override PointAttachmentInfo pointAttachmentInfo(IInterfaceQueryable item)
    {
      IAnnotationPositionModel positionModel = this._queryInterface(item, "iPolarAreaPointAttachable") as IAnnotationPositionModel;
      if (positionModel != null)
        return this.GetRadialAttachment(this.SeriesView(), positionModel.position);
      return (PointAttachmentInfo) null;
    }

    protected DataPointView SeriesView()
    {
      return this.seriesView;
    }

    public RadialPositionAttachment(DataPointView view)
    {
      this.seriesView = view;
    }

    protected PointAttachmentInfo GetRadialAttachment(DataPointView view, GrapeCity.DataVisualization.Options.AnnotationPosition position)
    {
      double angle = view._getStartAngle() + view._getSweepAngle() / 2.0;
      double radius;
      // Center is halfway between the inner and outer radius, Inner is the inner radius, and
      // anything else is the outer radius.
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
      // The anchor is the center plus the radius times the unit vector at the angle: center
      // (100,100), angle 0 and radius 50 give (150,100).
      IPoint2 point = GeometryFactory.buildPoint(view._getCenter().x + Math.Cos(angle) * radius, view._getCenter().y + Math.Sin(angle) * radius);
      Vector2D radial = VectorFactory._buildVector(Math.Cos(angle), Math.Sin(angle));
      Vector2D normal = VectorFactory._buildVector(Math.Cos(angle + Math.PI / 2.0), Math.Sin(angle + Math.PI / 2.0));
      // The tangent and radial pair is passed twice, filling both the facing and the axis
      // direction slots.
      return new PointAttachmentInfo(point, normal, radial, normal, radial);
    }
  }
}
