/*
 * Finds where an annotation attaches to a point on a non-radial plot and which way it should face.
 * The agent accepts items outside radial and polygonal axis modes. It reads the requested
 * placement and position from the item and turns them into an anchor point plus direction vectors
 * taken from the point's bounds. The anchor is either the bounds' center or one of its four edge
 * midpoints.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Models;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Rectangle;
using GrapeCity.DataVisualization.Svg;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class AxisPlacementAttachment<TPointView> : PointAttachmentAgent where TPointView : IPointView
  {
    protected readonly TPointView seriesView;

    public AxisPlacementAttachment(TPointView view)
    {
      this.seriesView = view;
    }

    /// <summary>
    /// Only Radial and Polygonal axis modes are rejected; every other mode is accepted.
    /// </summary>
    public override bool _filter(IInterfaceQueryable item)
    {
      GrapeCity.DataVisualization.Options.AxisMode axisMode = this.seriesView._getAxisMode();
      if (axisMode == GrapeCity.DataVisualization.Options.AxisMode.Radial)
        return false;
      return axisMode != GrapeCity.DataVisualization.Options.AxisMode.Polygonal;
    }

    public override PointAttachmentInfo pointAttachmentInfo(IInterfaceQueryable item)
    {
      // Items that do not answer this query with an IAnnotationPositionModel produce null.
      IAnnotationPositionModel positionModel = this._queryInterface(item, "iPlotAreaPointAttachable") as IAnnotationPositionModel;
      if (positionModel != null)
        return this.GetPlacementAttachment(this.seriesView, positionModel.placement, positionModel.position);
      return (PointAttachmentInfo) null;
    }

    private PointAttachmentInfo GetPlacementAttachment(TPointView view, GrapeCity.DataVisualization.Options.Placement placement, GrapeCity.DataVisualization.Options.AnnotationPosition position)
    {
      IRectangle bounds = this.GetAnnotationBounds(view);
      // A hidden point keeps its location but collapses to a zero-size rectangle, so every
      // candidate below becomes its center.
      if (!view._isVisible())
        bounds = GeometryFactory.buildRectangle(bounds.center.x, bounds.center.y, 0.0, 0.0);
      DirectionPair autoDirection = ChartGeometryHelpers._PointAutoDirectionBuilder(view);
      DirectionPair xyDirection = ChartGeometryHelpers._getXYDirection(view._getCartesianSeriesView()._getCartesianGroupView(), new double?());
      // Candidates are the midpoints of the top, bottom, left and right edges; left 0, top 0,
      // width 10 and height 20 give (5,0), (5,20), (0,10) and (10,10).
      List<IPoint2> pointSet = new List<IPoint2>()
      {
        GeometryFactory.buildPoint(bounds.left + bounds.width / 2.0, bounds.top),
        GeometryFactory.buildPoint(bounds.left + bounds.width / 2.0, bounds.bottom),
        GeometryFactory.buildPoint(bounds.left, bounds.top + bounds.height / 2.0),
        GeometryFactory.buildPoint(bounds.right, bounds.top + bounds.height / 2.0)
      };
      Vector2D xDir = null;
      Vector2D yDir = null;
      IPoint2 point = bounds.center;
      if (position != GrapeCity.DataVisualization.Options.AnnotationPosition.Center)
      {
        // yDir is the direction used to pick the farthest candidate and xDir is paired with it; a
        // placement outside these five cases leaves both null.
        switch (placement)
        {
          case GrapeCity.DataVisualization.Options.Placement.Auto:
            // Auto takes each component from the point's own auto direction and falls back,
            // component by component, to the group's x/y direction when that component is null.
            xDir = autoDirection.xDir != null ? autoDirection.xDir : xyDirection.xDir;
            yDir = autoDirection.yDir != null ? autoDirection.yDir : xyDirection.yDir;
            break;
          case GrapeCity.DataVisualization.Options.Placement.Top:
            yDir = VectorFactory._buildVerticalVector();
            xDir = VectorFactory._buildHorizontalVector();
            break;
          case GrapeCity.DataVisualization.Options.Placement.Left:
            yDir = VectorFactory._buildVector(-1.0, 0.0);
            xDir = VectorFactory._buildVerticalVector();
            break;
          case GrapeCity.DataVisualization.Options.Placement.Right:
            yDir = VectorFactory._buildHorizontalVector();
            xDir = VectorFactory._buildVector(0.0, 1.0);
            break;
          case GrapeCity.DataVisualization.Options.Placement.Bottom:
            yDir = VectorFactory._buildVector(0.0, 1.0);
            xDir = VectorFactory._buildVector(-1.0, 0.0);
            break;
        }
        List<double> list1 = ArrayExtensions.Map(pointSet, p => p.x);
        List<double> list2 = ArrayExtensions.Map(pointSet, p => p.y);
        Vector2D farthest = PointCalculator._farthestPoint(list1, list2, yDir);
        point = GeometryFactory.buildPoint(farthest.X, farthest.Y);
      }
      else
      {
        // At Center the anchor stays at the bounds' center, and the directions use the same
        // per-component fallback as Auto.
        xDir = autoDirection.xDir != null ? autoDirection.xDir : xyDirection.xDir;
        yDir = autoDirection.yDir != null ? autoDirection.yDir : xyDirection.yDir;
      }
      // The group's x/y direction is passed as well, alongside the chosen pair.
      return new PointAttachmentInfo(point, xDir, yDir, xyDirection.xDir, xyDirection.yDir);
    }
  }
}
