/*
 * Shared geometry for donut data labels. FindTickValue by default gives the radial axis radius,
 * and GetTextPosition decides whether a label falls inside or outside a circle. It does that by
 * pushing the label anchor outward by the label size, toward the side the angle points to.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using GrapeCity.DataVisualization.Options;
  using GrapeCity.DataVisualization.Rendering;
  using GrapeCity.DataVisualization.Utilities;

  internal abstract class DonutLabelBase<TPoint, TLabel> : PointLabelView<TPoint, TLabel> where TPoint : IPointView where TLabel : DataLabelModel
  {
    public DonutLabelBase(TPoint point, ITextContent content, TLabel label)
        : base(point, content, label)
    {
    }

    /// <summary>
    /// Returns null when there is no axis; otherwise it returns the axis radius whatever the angle,
    /// and subclasses may override this lookup.
    /// </summary>
    protected virtual double? FindTickValue(IRadialAxisView axis, double angle)
    {
      if (axis == null)
      {
        return default(double?);
      }
      
      return axis._radius;
    }

    protected TextPosition GetTextPosition(double x, double y, IPoint2 center, double radius, double angle, ISize size)
    {
      IPoint2 edge = GeometryFactory.buildPoint(center.x + (MathHelper.cos(angle) * radius), center.y + (MathHelper.sin(angle) * radius));

      // The anchor moves a full label width or height toward the side where the angle meets the
      // circle, and no shift is made on an axis where the edge lines up with the centre. Squared
      // distances are compared, so no square root is needed. Example: centre (0,0), radius 10,
      // angle 0, x=8, y=0 and width 4 give x=12; 144 > 100, so the label is Outside.
      if (edge.x > center.x)
      {
        x += size.width;
      }
      else if (edge.x < center.x)
      {
        x -= size.width;
      }

      if (edge.y > center.y)
      {
        y += size.height;
      }
      else if (edge.y < center.y)
      {
        y -= size.height;
      }

      if (((x - center.x) * (x - center.x)) + ((y - center.y) * (y - center.y)) > radius * radius)
      {
        return TextPosition.Outside;
      }

      return TextPosition.Inside;
    }
  }
}
