/*
 * Ties a donut slice's annotation to the slice. _filter responds only when the plot's axis mode is
 * one of two table-selected modes, basing its answer on the series' swap-axes flag; any other mode
 * gets a fixed result. pointAttachmentInfo returns the info built by BuildAttachmentInfo. That
 * method picks the slice's start or end angle, finds the junction on the slice at that angle and
 * works out two direction vectors and an up flag.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

internal class PieAnnotationAnchor : PointAttachmentAgent
{
  private readonly DonutPointView pointView;
  private readonly Placement placement;
  private readonly AnnotationPosition position;

  protected DonutPointView GetSeriesView()
  {
    return pointView;
  }

  public override bool _filter(IInterfaceQueryable value)
  {
    AxisMode axisMode = GetSeriesView()._getCartesianSeriesView()._getCartesianGroupView()._getCartesianPlotView()._getPlotDefinition()._plotConfigOption.axisMode;
    if (axisMode == (AxisMode)EmbeddedArrays.GetInt(2) || axisMode == (AxisMode)EmbeddedArrays.GetInt(1))
      return (GetSeriesView()._getSwapAxes() ? 1 : 0) == EmbeddedArrays.GetInt(0);
    return EmbeddedArrays.GetInt(0) != 0;
  }

  public override PointAttachmentInfo pointAttachmentInfo(IInterfaceQueryable value)
  {
    return BuildAttachmentInfo(GetSeriesView(), placement, position);
  }

  public PieAnnotationAnchor(DonutPointView view, Placement anchorPlacement, AnnotationPosition anchorPosition)
  {
    pointView = view;
    placement = anchorPlacement;
    position = anchorPosition;
  }

  private PointAttachmentInfo BuildAttachmentInfo(DonutPointView view, Placement anchorPlacement, AnnotationPosition anchorPosition)
  {
    CartesianGroupView groupView = view._getCartesianSeriesView()._getCartesianGroupView();
    double angle;
    bool isUp;
    // isPositive first reflects whether the placement equals one table value. For the default
    // placement and two other table-selected placements it is replaced by the point's own sign.
    bool isPositive = anchorPlacement == (Placement)EmbeddedArrays.GetInt(2);
    if (anchorPlacement == default(Placement) || anchorPlacement == (Placement)EmbeddedArrays.GetInt(1) || anchorPlacement == (Placement)EmbeddedArrays.GetInt(14))
      isPositive = view._isPositive();
    IRadialAxisView verticalAxis = groupView._verticalAxisView() as IRadialAxisView;
    // Compares the radial axis reversal flag, as 1 or 0 tested against a table entry, with
    // isPositive. A match takes the slice's end angle, for example start 0.5 plus sweep 1.0 gives
    // 1.5; otherwise the start angle is used. Each branch has its own isUp.
    if ((verticalAxis._scaleModel._getReversed() ? 1 : 0) == EmbeddedArrays.GetInt(0) == isPositive)
    {
      angle = view._getStartAngle() + view._getSweepAngle();
      isUp = EmbeddedArrays.GetInt(0) != 0;
    }
    else
    {
      angle = view._getStartAngle();
      isUp = EmbeddedArrays.GetInt(1) != 0;
    }
    // The junction's radius is the sum of the inner and outer radii divided by a table value.
    IPoint2 junction = view._getPointCoordOnDonutShape(angle, (view._getInnerRadius() + view._getRadius()) / EmbeddedArrays.GetDouble(24));
    double sine = MathHelper.sin(new double?(angle));
    // vector1 is the unit vector at the chosen angle. vector2 is the unit vector at that angle
    // plus PI divided by a table value.
    Vector2D vector1 = VectorFactory._buildVector(MathHelper.cos(angle), MathHelper.sin(new double?(angle)));
    Vector2D vector2 = VectorFactory._buildVector(MathHelper.cos(angle + MathHelper.PI / EmbeddedArrays.GetDouble(24)), MathHelper.sin(new double?(angle + MathHelper.PI / EmbeddedArrays.GetDouble(24))));
    // When the angle's sine exceeds a table value, both vectors are reversed and isUp is inverted.
    if (sine > EmbeddedArrays.GetDouble(0))
    {
      vector1 = vector1._reverse();
      vector2 = vector2._reverse();
      isUp = (isUp ? 1 : 0) == EmbeddedArrays.GetInt(0);
    }
    // Any position other than one table-selected value inverts isUp again, so the two inversions
    // can cancel.
    if (anchorPosition != (AnnotationPosition)EmbeddedArrays.GetInt(1))
      isUp = (isUp ? 1 : 0) == EmbeddedArrays.GetInt(0);
    DirectionPair xyDirection = ChartGeometryHelpers._getXYDirection(groupView, new double?(angle));
    return new DonutAttachmentInfo(junction, vector2, vector1, xyDirection.xDir, xyDirection.yDir, isUp);
  }
}
