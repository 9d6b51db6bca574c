/*
 * Abstract attachable shape whose hit tests run over the child paths a subclass supplies. The
 * stroke width is stored as zero when it is set to zero or NaN. Subclasses supply the bounding
 * box, the junction point and the paths, while the refresh, render-refresh and draw hooks do
 * nothing here.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using System.Collections.Generic;
  using GrapeCity.ActiveReports.Core.Data.ExpressionInfo;
  using GrapeCity.ActiveReports.Core.ReportItems.Chart.Utility;
  using GrapeCity.DataVisualization.Options;
  using GrapeCity.DataVisualization.Rendering;

  internal abstract class ShapeBase : IAttachmentAxis
  {
    private double strokeWidthValue;

    public double strokeWidth
    {
      get { return this.strokeWidthValue; }

      set
      {
        // Zero and NaN both store zero, which turns off the stroke tests. A negative value is kept
        // as given but skips them too, since both tests need a width above zero.
        if (value != 0 && !NumberUtil.isNaN(value))
        {
          this.strokeWidthValue = value;
        }
        else
        {
          this.strokeWidthValue = 0;
        }
      }
    }

    public abstract IRectangle GetBoundingBox();

    public abstract IPoint2 _junction(ITransformMatrix matrix, PointAttachmentInfo info);

    protected abstract List<IPath> GetChildPaths();
    
    public ShapeBase()
    {
      this.strokeWidthValue = 0;
    }

    public virtual void _refresh(IChartRenderer renderer)
    {
    }

    public virtual void _renderRefresh(IChartRenderer renderer)
    {
    }

    public virtual void Draw(IChartRenderer renderer)
    {
    }

    public virtual bool _contain(IPoint2 point)
    {
      double width = this.strokeWidth;

      // A point hits when it lies inside any path's fill, or, with a positive stroke width, on
      // that path's stroke at the raw width. The first hit ends the scan.
      foreach (IPath path in this.GetChildPaths())
      {
        if (PathContainment._contain(path, point.x, point.y))
        {
          return true;
        }

        if (width > 0)
        {
          if (PathContainment._containStroke(path, width, point.x, point.y))
          {
            return true;
          }
        }
      }

      return false;
    }

    public bool _containStroke(IPoint2 point)
    {
      double width = this.strokeWidth;

      if (width > 0)
      {
        foreach (IPath path in this.GetChildPaths())
        {
          // Unlike _contain, only strokes are tested here, and the width first goes through the
          // hit-test padding helper instead of being used raw.
          if (PathContainment._containStroke(path, GeometryHelper2._getAppropriateHitestPaddingBy(width), point.x, point.y))
          {
            return true;
          }
        }
      }

      return false;
    }
  }
}
