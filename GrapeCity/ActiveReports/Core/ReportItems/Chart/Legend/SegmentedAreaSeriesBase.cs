/*
 * Base for an area series defined by an upper and a lower list of points. It answers neighbour
 * queries, walks the pieces and points with early cancellation, and reports list lengths. Area
 * pieces come from the subclass's BuildAreaPieces, which is called on the first GetAreaPieces and
 * cached afterwards. Points are looked up by reference, so a point is found only if it is the very
 * object stored in a list.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using System;
  using System.Collections.Generic;
  using System.Linq;


  internal abstract class SegmentedAreaSeriesBase<TPoint, TPiece> : AreaSeries, IPointCollection2, IPointsTraversal where TPoint : IPointCoordinates where TPiece : AreaShapeBase
  {
    private readonly IAreaSeriesShape seriesView;
    protected readonly List<TPoint> upperPoints;
    protected readonly List<TPoint> lowerPoints;
    /// <summary>
    /// Null until GetAreaPieces first runs; after that, the cached pieces are returned even if the
    /// point lists they were built from change.
    /// </summary>
    protected List<TPiece> areaPieces;

    protected abstract List<TPiece> BuildAreaPieces(List<TPoint> upper, List<TPoint> lower);

    public SegmentedAreaSeriesBase(IAreaSeriesShape view, List<TPoint> upper, List<TPoint> lower)
    {
      seriesView = view;
      upperPoints = upper;
      lowerPoints = lower;
      areaPieces = null;
    }

    public IAreaSeriesShape _getSeriesView()
    {
      return seriesView;
    }

    /// <summary>
    /// Searches the upper list first, using the first matching position. With cyclic set, the first
    /// point's predecessor wraps to the last, e.g. index 0 of 4 gives (0+4-1)%4 = 3. If the point
    /// is first in upper and cyclic is false, the lower list is tried next. Null is returned when
    /// neither list gives a predecessor.
    /// </summary>
    public IPointCoordinates _getPrePoint(IPointCoordinates point, bool cyclic)
    {
      double upperIndex = IndexOfFirst(point, upperPoints);
      if (upperIndex > -1)
      {
        if (cyclic)
        {
          return upperPoints[(int)((upperIndex + upperPoints.Count - 1) % upperPoints.Count)];
        }
        else if (upperIndex > 0)
        {
          return upperPoints[(int)(upperIndex - 1)];
        }
      }
      double lowerIndex = IndexOfFirst(point, lowerPoints);
      if (lowerIndex > -1)
      {
        if (cyclic)
        {
          return lowerPoints[(int)((lowerIndex + lowerPoints.Count - 1) % lowerPoints.Count)];
        }
        else if (lowerIndex > 0)
        {
          return lowerPoints[(int)(lowerIndex - 1)];
        }
      }
      return null;
    }

    /// <summary>
    /// Mirror of _getPrePoint, but uses the last matching position; with cyclic set, index 3 of 4
    /// wraps to (3+1)%4 = 0.
    /// </summary>
    public IPointCoordinates _getNextPoint(IPointCoordinates point, bool cyclic)
    {
      double upperIndex = IndexOfLast(point, upperPoints);
      if (upperIndex > -1)
      {
        if (cyclic)
        {
          return upperPoints[(int)((upperIndex + 1) % upperPoints.Count)];
        }
        else if (upperIndex < upperPoints.Count - 1)
        {
          return upperPoints[(int)(upperIndex + 1)];
        }
      }
      double lowerIndex = IndexOfLast(point, lowerPoints);
      if (lowerIndex > -1)
      {
        if (cyclic)
        {
          return lowerPoints[(int)((lowerIndex + 1) % lowerPoints.Count)];
        }
        else if (lowerIndex < lowerPoints.Count - 1)
        {
          return lowerPoints[(int)(lowerIndex + 1)];
        }
      }
      return null;
    }

    /// <summary>
    /// The visitor gets each piece and its index. The loop stops right after a visit that set
    /// _cancel on the context, and a null context never cancels.
    /// </summary>
    public void _traverseAreaPiece<TContext>(PieceVisitor<AreaShapeBase, TContext> visitor, TContext context) where TContext : IHitItem
    {
      var pieces = GetAreaPieces();
      for (var i = 0; i < pieces.Count; i++)
      {
        visitor(pieces[i], i, context);
        if (context != null)
        {
          if (((IHitItem)context)._cancel)
          {
            break;
          }
        }
      }
    }

    public void _traverseUpperPoint<TContext>(PointAction<IPointCoordinates, TContext> action, TContext context) where TContext : IHitItem
    {
      for (var i = 0; i < upperPoints.Count; i++)
      {
        action(upperPoints[i], i, context);
        if (context != null)
        {
          if (((IHitItem)context)._cancel)
          {
            break;
          }
        }
      }
    }

    public double _getUpperPointsLength()
    {
      return upperPoints.Count;
    }

    public void _traverseLowerPoint<TContext>(PointAction<IPointCoordinates, TContext> action, TContext context) where TContext : IHitItem
    {
      for (var i = 0; i < lowerPoints.Count; i++)
      {
        action(lowerPoints[i], i, context);
        if (context != null)
        {
          if (((IHitItem)context)._cancel)
          {
            break;
          }
        }
      }
    }

    public double _getLowerPointsLength()
    {
      return lowerPoints.Count;
    }

    /// <summary>
    /// Walks the outline: upper points in order, then lower points from last to first, so upper
    /// [A,B,C] and lower [D,E,F] give A,B,C,F,E,D with indices 0 to 5.
    /// </summary>
    public void _traversePoint<TContext>(PointAction<IPointCoordinates, TContext> action, TContext context) where TContext : IHitItem
    {
      var points = ArrayExtensions.concat<TPoint>(upperPoints, ArrayExtensions.reverse<TPoint>(ArrayExtensions.slice<TPoint>(lowerPoints)));
      for (var i = 0; i < points.Count; i++)
      {
        action(points[i], i, context);
        if (context != null)
        {
          if (((IHitItem)context)._cancel)
          {
            break;
          }
        }
      }
    }

    /// <summary>
    /// Counts the same combined sequence that _traversePoint walks.
    /// </summary>
    public double _getPointsLength()
    {
      return ArrayExtensions.concat<TPoint>(upperPoints, ArrayExtensions.reverse<TPoint>(ArrayExtensions.slice<TPoint>(lowerPoints))).Count;
    }

    protected List<TPiece> GetAreaPieces()
    {
      if (areaPieces == null)
      {
        areaPieces = BuildAreaPieces(upperPoints, lowerPoints);
      }
      return areaPieces;
    }

    /// <summary>
    /// Both searches return the index as a double, or -1 when the point is absent, and callers cast
    /// it back to int for indexing.
    /// </summary>
    private double IndexOfFirst(IPointCoordinates point, List<TPoint> points)
    {
      for (var i = 0; i < points.Count; i++)
      {
        if (IsSamePoint(point, points[i]))
        {
          return i;
        }
      }
      return -1;
    }

    private double IndexOfLast(IPointCoordinates point, List<TPoint> points)
    {
      for (var i = points.Count - 1; i >= 0; i--)
      {
        if (IsSamePoint(point, points[i]))
        {
          return i;
        }
      }
      return -1;
    }

    private bool IsSamePoint(IPointCoordinates first, IPointCoordinates second)
    {
      return first == second;
    }
  }
}
