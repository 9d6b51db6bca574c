/*
 * Splits the area between an upper and a lower boundary into pieces where the two boundary lines
 * cross, and creates each piece through the factory given to the constructor. Splitting happens
 * only when some lower point reports a negative range; otherwise the whole area is one piece.
 * Points are converted to IPoint2 for the crossing test, with missing or NaN coordinates dropped,
 * while pieces receive the original points. The base class calls BuildAreaPieces once and caches
 * its result.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using System;
  using System.Collections.Generic;
  using System.Linq;

  internal class SegmentedAreaSeries<TPoint, TPiece> : SegmentedAreaSeriesBase<TPoint, TPiece>, IAreaContext where TPoint : IPointCoordinates where TPiece : AreaShapeBase
  {
    /// <summary>
    /// Called for every piece with this series as context, the piece's upper and lower points, and
    /// the crossings that bound it, which are null at an open end.
    /// </summary>
    private readonly AreaPieceFactory<IAreaContext, TPoint, TPiece> pieceFactory;

    public SegmentedAreaSeries(IAreaSeriesShape view, List<TPoint> upper, List<TPoint> lower, AreaPieceFactory<IAreaContext, TPoint, TPiece> factory) : base(view, upper, lower)
    {
      pieceFactory = factory;
    }

    protected override List<TPiece> BuildAreaPieces(List<TPoint> upper, List<TPoint> lower)
    {
      IPoint2 upperStart = default(IPoint2), upperEnd = default(IPoint2), lowerStart = default(IPoint2), lowerEnd = default(IPoint2), cross = default(IPoint2);
      var pieces = new List<TPiece>();
      var upperCoords = ArrayExtensions.filter<IPoint2>(ArrayExtensions.Map<IPoint2, TPoint>(upper, new Func<TPoint, IPoint2>(ToUpperPoint)), point => point != null);
      var lowerCoords = ArrayExtensions.filter<IPoint2>(ArrayExtensions.Map<IPoint2, TPoint>(lower, new Func<TPoint, IPoint2>(ToLowerPoint)), point => point != null);
      var upperFrom = 0;
      var lowerFrom = 0;
      IPoint2 previousCross = null;
      // Without any negative-range lower point the loop is skipped and upperFrom and lowerFrom
      // stay 0, so the code below builds one piece from all points with null start and end.
      if (ArrayExtensions.AnyMatches<TPoint>(lower, point => (point is RangeAwarePoint) && (point as RangeAwarePoint)._hasNegativeRange()))
      {
        for (var upperIndex = 0; upperIndex < upper.Count - 1; upperIndex++)
        {
          for (var lowerIndex = 0; lowerIndex < lower.Count - 1; lowerIndex++)
          {
            upperStart = ArrayExtensions.Get<IPoint2>(upperCoords, upperIndex);
            upperEnd = ArrayExtensions.Get<IPoint2>(upperCoords, upperIndex + 1);
            lowerStart = ArrayExtensions.Get<IPoint2>(lowerCoords, lowerIndex);
            lowerEnd = ArrayExtensions.Get<IPoint2>(lowerCoords, lowerIndex + 1);
            cross = GeometryIntersector._getCrossPoint(upperStart, upperEnd, lowerStart, lowerEnd);
            if (cross != null)
            {
              // A crossing equal to the start of either segment is ignored, so a crossing on a
              // shared vertex is counted once, as the end of the earlier segment.
              if (!cross.equalsWith(upperStart))
              {
                if (!cross.equalsWith(lowerStart))
                {
                  var upperPart = new List<TPoint>();
                  var lowerPart = new List<TPoint>();
                  // The piece covers points from the previous cut through the current segment
                  // starts. For a first crossing on upper segment 2–3 and lower segment 1–2, it
                  // gets upper 0..2 and lower 0..1, starts at no crossing and ends at cross, and
                  // the next piece begins at upper 3 and lower 2.
                  for (var i = upperFrom; i <= upperIndex; i++)
                  {
                    ArrayExtensions.Append<TPoint>(upperPart, ArrayExtensions.Get<TPoint>(upper, i));
                  }
                  for (var i = lowerFrom; i <= lowerIndex; i++)
                  {
                    ArrayExtensions.Append<TPoint>(lowerPart, ArrayExtensions.Get<TPoint>(lower, i));
                  }
                  var piece = CreatePiece(this, upperPart, lowerPart, previousCross, cross);
                  upperFrom = upperIndex + 1;
                  lowerFrom = lowerIndex + 1;
                  ArrayExtensions.Append<TPiece>(pieces, piece);
                  previousCross = cross;
                }
              }
            }
          }
        }
      }
      // Points after the last crossing form the final piece, which begins at the last crossing and
      // has no end point.
      var upperRest = new List<TPoint>();
      var lowerRest = new List<TPoint>();
      for (var i = upperFrom; i < upper.Count; i++)
      {
        ArrayExtensions.Append<TPoint>(upperRest, ArrayExtensions.Get<TPoint>(upper, i));
      }
      for (var i = lowerFrom; i <= lower.Count - 1; i++)
      {
        ArrayExtensions.Append<TPoint>(lowerRest, ArrayExtensions.Get<TPoint>(lower, i));
      }
      var lastPiece = CreatePiece(this, upperRest, lowerRest, previousCross, null);
      ArrayExtensions.Append<TPiece>(pieces, lastPiece);
      return pieces;
    }

    protected TPiece CreatePiece(IAreaContext context, List<TPoint> upperPart, List<TPoint> lowerPart, IPoint2 start, IPoint2 end)
    {
      return pieceFactory(context, upperPart, lowerPart, start, end);
    }

    /// <summary>
    /// Returns null when X or Y is missing or NaN, so the filters in BuildAreaPieces drop such
    /// points.
    /// </summary>
    private IPoint2 ToPoint(IPointCoordinates point)
    {
      double? x = point._getX();
      double? y = point._getY();
      if (x.HasValue)
      {
        if (y.HasValue)
        {
          if (((!NumberUtil.isNaN(x)) ? 0 : 1) == 0)
          {
            if (((!NumberUtil.isNaN(y)) ? 0 : 1) == 0)
            {
              return GeometryFactory.buildPoint((double)x.Value, (double)y.Value);
            }
          }
        }
      }
      return null;
    }

    private IPoint2 ToUpperPoint(TPoint point)
    {
      return ToPoint(point);
    }

    private IPoint2 ToLowerPoint(TPoint point)
    {
      return ToPoint(point);
    }
  }
}
