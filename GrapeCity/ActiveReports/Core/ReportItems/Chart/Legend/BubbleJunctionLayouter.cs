/*
 * Chooses where a bubble callout's pointer meets its connector. With donut attachment info, two
 * candidate points are transformed by the matrix, and the one lying farthest along the slice's x
 * direction wins; that direction is reversed when the info marks it as pointing inside. The
 * winner's index also sets the shape's pointer type. With any other info, the pointer type is set
 * from a table entry and the transformed box center is returned.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

internal class BubbleJunctionLayouter : JunctionLayouter
{
  private readonly BubbleCalloutShape shape;

  public BubbleJunctionLayouter(IDataLabelCallout option, BubbleCalloutShape calloutShape)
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
    shape._setPointerType((BubblePointerType)EmbeddedArrays.GetInt(2));
    return TransformHelper._transformPoint(matrix, box.center);
  }

  private List<IPoint2> GetCandidatePoints(IRectangle box)
  {
    // The left candidate sits on the box edge, while the right one is pushed past the box by the
    // pointer's height. Both share one vertical position: the box height divided by a table value,
    // measured down from the top.
    double height = shape.pointerSize.height;
    return new List<IPoint2>()
    {
      GeometryFactory.buildPoint(box.left, box.top + box.height / EmbeddedArrays.GetDouble(24)),
      GeometryFactory.buildPoint(box.right + height, box.top + box.height / EmbeddedArrays.GetDouble(24))
    };
  }

  private IPoint2 SelectJunction(List<IPoint2> points, Vector2D direction)
  {
    // Only a strictly larger dot product replaces the running maximum, so on a tie the earlier,
    // left candidate is kept. For example, direction (1,0) with points (10,5) and (40,5) gives 10
    // and 40, and the right point wins if both beat the start value.
    double maxProduct = EmbeddedArrays.GetDouble(55);
    IPoint2 junction = GeometryFactory.buildPoint(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0));
    int pointerTypeWithIndex = EmbeddedArrays.GetInt(0);
    for (int index = EmbeddedArrays.GetInt(0); index < points.Count; ++index)
    {
      IPoint2 point = ArrayExtensions.Get<IPoint2>(points, index);
      double product = direction.Dot(VectorFactory._buildVector(point.x, point.y));
      if (product > maxProduct)
      {
        pointerTypeWithIndex = index;
        junction.x = point.x;
        maxProduct = product;
        junction.y = point.y;
      }
    }
    // The pointer type passed to the shape is the winning index plus a table entry, so index 0 and
    // index 1 map to two different types.
    shape._setPointerTypeWithIndex(pointerTypeWithIndex + EmbeddedArrays.GetInt(2));
    return junction;
  }
}
