/*
 * Serves as the base for overlap policies that work on axis labels. It refuses to reset overlap
 * state for anything other than an axis. It offers three checks that derived policies can combine.
 * The first is whether a label's rotated rectangle hits another visible label that does not
 * overlap. The second is whether all of its corners lie inside the plot rectangle. The third is
 * whether it touches any legend's content.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal abstract class LabelOverlapPolicyBase : OverlapResolverBase
  {
    public override void _resetOverlap(ILabelTraversal traversal)
    {
      // A traversal that is not an axis raises ShouldUseCategoryAxisRenderer before the base reset
      // runs, so no state is reset for it.
      if (!(traversal is IAxisView))
        throw new ChartErrorException(ErrorCode.ShouldUseCategoryAxisRenderer, Array.Empty<object>());
      base._resetOverlap(traversal);
    }

    protected bool IntersectsVisibleLabel(IAxisLabelView label, IAxisView axis)
    {
      IRotatedRectShape rotatedRectangle = label._getRotatedRectangle();
      foreach (IAxisLabelView other in axis._labelViews())
      {
        if (other != label && other._isVisible())
        {
          // Only labels whose overlap flag is explicitly false count. A null flag is treated like
          // true, and labels without a rotated rectangle are skipped.
          bool? overlap = other._getOverlap();
          if ((overlap.HasValue ? new bool?(!overlap.GetValueOrDefault()) : new bool?()).GetValueOrDefault() && (other._getRotatedRectangle() != null && GeometryHelper2._whetherIntersect(other._getRotatedRectangle(), rotatedRectangle)))
            return true;
        }
      }
      return false;
    }

    protected bool RotatedLabelWithinBounds(IAxisLabelView label, IChartPlot plot)
    {
      RotatedRectangle rotated = label._getRotatedRectangle() as RotatedRectangle;
      IRectangle rectangle = plot._getRectangle();
      double left = rectangle.left;
      double right = rectangle.right;
      double top = rectangle.top;
      double bottom = rectangle.bottom;
      double leftTopY = rotated.leftTop.y;
      double rightTopX = rotated.rightTop.x;
      double leftBottomY = rotated.leftBottom.y;
      double leftTopX = rotated.leftTop.x;
      double leftBottomX = rotated.leftBottom.x;
      double rightBottomX = rotated.rightBottom.x;
      double rightTopY = rotated.rightTop.y;
      double rightBottomY = rotated.rightBottom.y;
      // Every corner must lie inside the plot on both axes, edges included. Example: in a plot
      // from 0 to 100 wide, a corner at x 100 passes and one at x 100.5 fails.
      return top <= leftTopY && left <= rightTopX && leftTopY <= bottom && leftBottomY <= bottom && top <= leftBottomY && left <= leftBottomX && left <= leftTopX && leftTopX <= right && top <= rightBottomY && leftBottomX <= right && left <= rightBottomX && rightBottomX <= right
      && rightTopX <= right && top <= rightTopY && rightTopY <= bottom && rightBottomY <= bottom;
    }

    protected bool IntersectsLegendContent(IAxisLabelView label, IChartPlot plot)
    {
      RotatedRectangle rotated = label._getRotatedRectangle() as RotatedRectangle;
      using (List<ILegendView>.Enumerator enumerator = plot._getLegendViews().GetEnumerator())
      {
        while (enumerator.MoveNext())
        {
          ILegendContentView contentView = enumerator.Current._contentView();
          // Legends without a content view are skipped, and the first intersection found ends the
          // search.
          if (contentView != null && contentView._intersectWith(rotated))
            return true;
        }
      }
      return false;
    }
  }
}
