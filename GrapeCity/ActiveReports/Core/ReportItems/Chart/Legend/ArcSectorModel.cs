/*
 * Holds a snapshot of a donut sector's geometry, taken from a DonutPointView when it is built: the
 * center (stored as a clone), the outer and inner radius, and the start and sweep angle. _assign
 * copies another arc sector's values in through the setters. equalsWith compares all five values,
 * so the animation cache can tell whether a sector's geometry changed.
 */
using System;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ArcSectorModel : PointsBase<DonutPointView>, IArcSectorModel, IChartElement, IPointArrayCache, IAnimationCache, IEqualityChecker<IAnimationCache>
	{
		private IPoint2 center;
		private double radius;
		private double innerRadius;
		private double startAngle;
		private double sweepAngle;
		public ArcSectorModel(DonutPointView a) : base(a)
		{
			center = a._getCenter().clone();
			radius = a._getRadius();
			innerRadius = a._getInnerRadius();
			startAngle = a._getStartAngle();
			sweepAngle = a._getSweepAngle();
		}
		public IPoint2 _getCenter()
		{
			return center;
		}
		/// <summary>
		/// Stores a clone of the given point rather than the caller's reference, as the constructor
		/// does.
		/// </summary>
		public void _setCenter(IPoint2 a)
		{
			center = a.clone();
		}
		public double _getRadius()
		{
			return radius;
		}
		public void _setRadius(double a)
		{
			radius = a;
		}
		public double _getInnerRadius()
		{
			return innerRadius;
		}
		public void _setInnerRadius(double a)
		{
			innerRadius = a;
		}
		public double _getStartAngle()
		{
			return startAngle;
		}
		public void _setStartAngle(double a)
		{
			startAngle = a;
		}
		public double _getSweepAngle()
		{
			return sweepAngle;
		}
		public void _setSweepAngle(double a)
		{
			sweepAngle = a;
		}
		public override void _assign(IAnimationCache a)
		{
			// Input that is not an IArcSectorModel leaves every field unchanged.
			if (a is IArcSectorModel)
			{
				IArcSectorModel b = a as IArcSectorModel;
				_setCenter(b._getCenter());
				_setRadius(b._getRadius());
				_setInnerRadius(b._getInnerRadius());
				_setStartAngle(b._getStartAngle());
				_setSweepAngle(b._getSweepAngle());
			}
		}
		public override bool equalsWith(IAnimationCache a)
		{
			IArcSectorModel b;
			IEquatable<double?> c;
			if (a is IArcSectorModel)
			{
				b = a as IArcSectorModel;
				c = NullableDoubleEqualityComparer._numberEqualityComparer;
				// The center is compared with the point comparer and the four numbers with the
				// nullable-double comparer. The first mismatch returns false.
				if (!PointComparers._pointEqualityComparer._equalsWith(center, b._getCenter()) || !c._equalsWith(radius, b._getRadius()) || !c._equalsWith(innerRadius, b._getInnerRadius()) || !c._equalsWith(startAngle, b._getStartAngle()))
				{
					return false;
				}
				return c._equalsWith(sweepAngle, b._getSweepAngle());
			}
			// For input that is not an arc sector, the result comes from the base comparison.
			return base.equalsWith(a);
		}
	}
}
