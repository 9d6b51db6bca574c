/*
 * Captures a funnel segment's six outline points from an AltAttachmentHost: top, neck and bottom,
 * each with a left and right corner. Each non-null point is stored as a clone, and a missing one
 * as null. The width getters measure the distance between a level's left and right points and
 * report 0 until all six points are present. _assign and equalsWith add these six corners to the
 * base point-array behavior, so animation can copy and compare funnel shapes.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class FunnelModel : PointsBase<AltAttachmentHost>, FunnelState, IChartElement, IPointArrayCache, IAnimationCache, IEqualityChecker<IAnimationCache>
	{
		private IPoint2 topLeft;
		private IPoint2 topRight;
		private IPoint2 neckLeft;
		private IPoint2 neckRight;
		private IPoint2 bottomLeft;
		private IPoint2 bottomRight;
		public FunnelModel(AltAttachmentHost a) : base(a)
		{
			SetTopLeft(a._getTopLeft());
			SetTopRight(a._getTopRight());
			SetNeckLeft(a._getNeckLeft());
			SetNeckRight(a._getNeckRight());
			SetBottomLeft(a._getBottomLeft());
			SetBottomRight(a._getBottomRight());
		}
		public AltAttachmentHost _getFunnelCartesianPointView()
		{
			return lzb;
		}
		public IPoint2 _getTopLeft()
		{
			return topLeft;
		}
		public IPoint2 _getTopRight()
		{
			return topRight;
		}
		public IPoint2 _getNeckLeft()
		{
			return neckLeft;
		}
		public IPoint2 _getNeckRight()
		{
			return neckRight;
		}
		public IPoint2 _getBottomLeft()
		{
			return bottomLeft;
		}
		public IPoint2 _getBottomRight()
		{
			return bottomRight;
		}
		public double _getTopWidth()
		{
			// Any missing corner gives 0, even when topLeft and topRight are both set. For
			// example, a funnel lacking only bottomRight has a top width of 0. The neck and bottom
			// widths follow the same rule.
			if ((!HasAllPoints() ? 0 : 1) == 0)
			{
				return 0;
			}
			return GeometryHelper2.DisPointToPoint(topLeft, topRight);
		}
		public double _getNeckWidth()
		{
			if ((!HasAllPoints() ? 0 : 1) == 0)
			{
				return 0;
			}
			return GeometryHelper2.DisPointToPoint(neckLeft, neckRight);
		}
		public double _getBottomWidth()
		{
			if ((!HasAllPoints() ? 0 : 1) == 0)
			{
				return 0;
			}
			return GeometryHelper2.DisPointToPoint(bottomLeft, bottomRight);
		}
		/// <summary>
		/// True only when all six corners are non-null. The nested checks stop at the first null.
		/// </summary>
		private bool HasAllPoints()
		{
			if (topLeft != null)
			{
				if (topRight != null)
				{
					if (neckLeft != null)
					{
						if (neckRight != null)
						{
							if (bottomLeft != null)
							{
								return bottomRight != null;
							}
						}
					}
				}
			}
			return false;
		}
		private void SetTopLeft(IPoint2 a)
		{
			// Null stays null; otherwise a clone is stored so the model holds its own point. The
			// other five setters follow the same pattern.
			topLeft = (a == null ? 0 : 1) != 0 ? a.clone() : null;
		}
		private void SetTopRight(IPoint2 a)
		{
			topRight = (a == null ? 0 : 1) != 0 ? a.clone() : null;
		}
		private void SetNeckLeft(IPoint2 a)
		{
			neckLeft = (a == null ? 0 : 1) != 0 ? a.clone() : null;
		}
		private void SetNeckRight(IPoint2 a)
		{
			neckRight = (a == null ? 0 : 1) != 0 ? a.clone() : null;
		}
		private void SetBottomLeft(IPoint2 a)
		{
			bottomLeft = (a == null ? 0 : 1) != 0 ? a.clone() : null;
		}
		private void SetBottomRight(IPoint2 a)
		{
			bottomRight = (a == null ? 0 : 1) != 0 ? a.clone() : null;
		}
		public override void _assign(IAnimationCache a)
		{
			// Corners are copied only from a FunnelState, but base._assign runs for any input.
			if (a is FunnelState)
			{
				FunnelState b = a as FunnelState;
				SetTopRight(b._getTopRight());
				SetNeckRight(b._getNeckRight());
				SetTopLeft(b._getTopLeft());
				SetBottomLeft(b._getBottomLeft());
				SetNeckLeft(b._getNeckLeft());
				SetBottomRight(b._getBottomRight());
			}
			base._assign(a);
		}
		public override bool equalsWith(IAnimationCache a)
		{
			FunnelState b;
			PointComparers c;
			if (a is FunnelState)
			{
				b = a as FunnelState;
				c = PointComparers._pointEqualityComparer;
				// The base comparison runs first, then each corner through the point comparer,
				// stopping at the first mismatch. Input that is not a FunnelState is always
				// unequal.
				if (!base.equalsWith(a) || !c._equalsWith(topLeft, b._getTopLeft()) || !c._equalsWith(topRight, b._getTopRight()) || !c._equalsWith(neckLeft, b._getNeckLeft()) || !c._equalsWith(neckRight, b._getNeckRight()) || !c._equalsWith(bottomLeft, b._getBottomLeft()))
				{
					return false;
				}
				return c._equalsWith(bottomRight, b._getBottomRight());
			}
			return false;
		}
	}
}
