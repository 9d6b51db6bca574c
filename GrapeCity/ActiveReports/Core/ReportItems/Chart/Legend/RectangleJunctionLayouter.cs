/*
 * Chooses where a rectangular callout meets its connector. With donut attachment info, it
 * transforms two candidate points on the box's left and right edges at one shared height. It
 * returns the one projecting farthest along the slice's x direction, reversed when the info marks
 * that direction as inside. Any other info gets the transformed box center, and unlike the bubble
 * layouter nothing on the shape is changed.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

internal class RectangleJunctionLayouter : JunctionLayouter
{
  private readonly IJunctionHostAlt shape;

  public RectangleJunctionLayouter(IDataLabelCallout option, IJunctionHostAlt calloutShape)
  {
    shape = calloutShape;
  }

  public IPoint2 _getJunction(ITransformMatrix matrix, PointAttachmentInfo info)
  {
    IRectangle box = shape.GetBoundingBox();
    if (info is DonutAttachmentInfo donutInfo)
    {
      List<IPoint2> points = TransformHelper._transformPoints(matrix, GetCandidatePoints(box));
      return donutInfo.xDirIsInside ? SelectJunction(points, donutInfo.xDir._reverse()) : SelectJunction(points, donutInfo.xDir);
    }
    return TransformHelper._transformPoint(matrix, box.center);
  }

  private List<IPoint2> GetCandidatePoints(IRectangle box)
  {
    return new List<IPoint2>()
    {
      GeometryFactory.buildPoint(box.left, box.top + box.height / EmbeddedArrays.GetDouble(24)),
      GeometryFactory.buildPoint(box.right, box.top + box.height / EmbeddedArrays.GetDouble(24))
    };
  }

  private IPoint2 SelectJunction(List<IPoint2> points, Vector2D direction)
  {
    // Only a strictly larger dot product wins, so ties keep the left candidate, and the winner's
    // coordinates are copied into a fresh point. For example, direction (-1,0) with points (10,5)
    // and (40,5) gives -10 and -40, so the left point wins if -10 beats the start value.
    double maxProduct = EmbeddedArrays.GetDouble(55);
    IPoint2 junction = GeometryFactory.buildPoint(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0));
    for (int index = EmbeddedArrays.GetInt(0); index < points.Count; ++index)
    {
      IPoint2 point = ArrayExtensions.Get<IPoint2>(points, index);
      double product = direction.Dot(VectorFactory._buildVector(point.x, point.y));
      if (product > maxProduct)
      {
        junction.x = point.x;
        maxProduct = product;
        junction.y = point.y;
      }
    }
    return junction;
  }
}
