/*
 * Represents an open polyline with an optional stroke width and provides hit testing, crossing
 * tests, equality and cloning for it. The constructor stores the list produced by slice instead of
 * the argument and validates the width. The public points getter returns cloned points, while
 * _getPoints hands out the stored list. Point tests, stroke tests and intersection all walk
 * consecutive point pairs as segments, with no closing segment, so fewer than two points means no
 * segment is ever tested.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PolylineShape : ShapeBase3, IPolylineShape2, IShape, IInterfaceQueryable, IEqualityChecker<IShape>, ICloneable<IShape>, IPointsProvider
	{
		private readonly List<IPoint2> _points;

		/// <summary>
		/// Null means no width was given; the stroke hit test passes it on as is.
		/// </summary>
		private double? _strokeWidth;

		/// <summary>
		/// Every read clones every point through a cached delegate, which costs time in proportion
		/// to the point count on each call; _getPoints returns the stored list without copying.
		/// </summary>
		public List<IPoint2> points
		{
			get
			{
				List<IPoint2> _a = this._points;
				Func<IPoint2, IPoint2> _b = PolylineShape.PolylineCloneCache.PointsGetterDelegate;
				if (_b == null)
				{
					_b = new Func<IPoint2, IPoint2>(PolylineShape.PolylineCloneCache.Instance.ClonePointForGetter);
					PolylineShape.PolylineCloneCache.PointsGetterDelegate = _b;
				}
				return ArrayExtensions.Map<IPoint2, IPoint2>(_a, _b);
			}
		}

		/// <exclude/>
		[global::System.Obsolete("The \"IPolylineShape.width\" has been deprecated; please use \"strokeWidth\" instead.")]
		public double? width => strokeWidth;

		public double? strokeWidth => this._strokeWidth;

		public PolylineShape(List<IPoint2> a, double? b) : base()
		{
			// The width is checked after the points are stored, so a rejected width makes the
			// constructor throw.
			_points = ArrayExtensions.slice<IPoint2>(a);
			_checkWidth(b);
		}

		public List<IPoint2> _getPoints()
		{
			return _points;
		}

		/// <summary>
		/// A null width skips the check and is stored as null. For a non-null value the condition
		/// reduces to "value &gt;= bound" being false, which also holds for NaN, and in that case
		/// it throws ChartException2 with the value as its argument.
		/// </summary>
		private void _checkWidth(double? a)
		{
			if (a.HasValue)
			{
				double? _b = a;
				double _c = EmbeddedArrays.GetDouble(0);
				if (!((_b.GetValueOrDefault() >= _c) ^ !_b.HasValue))
				{
					throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(65), new object[1] {
						a
					});
				}
			}
			_strokeWidth = a;
		}

		/// <summary>
		/// For each segment, skips it unless (a, b) lies inside that segment's bounding box, then
		/// compares the slopes from (a, b) to both endpoints; a slope difference strictly between
		/// the two EmbeddedArrays bounds counts as lying on the line. Example: for the segment
		/// (0,0) to (4,4) and the point (2,2), both slopes are 1, so the difference is 0.
		/// </summary>
		public override bool _contains(double a, double b)
		{
			for (int _c = EmbeddedArrays.GetInt(0); _c < _points.Count - EmbeddedArrays.GetInt(1); _c += EmbeddedArrays.GetInt(1))
			{
				IPoint2 _d = ArrayExtensions.Get<IPoint2>(_points, _c);
				IPoint2 _e = ArrayExtensions.Get<IPoint2>(_points, _c + EmbeddedArrays.GetInt(1));
				if (!(a >= MathHelper.huy(_d.x, _e.x)) || !(a <= MathHelper.huv(_d.x, _e.x))
					|| !(b >= MathHelper.huy(_d.y, _e.y)) || !(b <= MathHelper.huv(_d.y, _e.y)))
				{
					continue;
				}
				double _g = (_d.y - b) / (_d.x - a);
				double _f = (_e.y - b) / (_e.x - a);
				double _h = _g - _f;
				if (_h < EmbeddedArrays.GetDouble(42) && _h > EmbeddedArrays.GetDouble(66))
				{
					return EmbeddedArrays.GetInt(1) != 0;
				}
			}
			return EmbeddedArrays.GetInt(0) != 0;
		}

		/// <summary>
		/// Measures the distance from the point to each segment and counts a hit when it is below
		/// the padding that GeometryHelper2 derives from strokeWidth.
		/// </summary>
		public override bool _containsInStroke(IPoint2 a)
		{
			for (int _b = EmbeddedArrays.GetInt(0); _b < _points.Count - EmbeddedArrays.GetInt(1); _b += EmbeddedArrays.GetInt(1))
			{
				if (GeometryHelper3._pointToLine(ArrayExtensions.Get<IPoint2>(_points, _b).x, ArrayExtensions.Get<IPoint2>(_points, _b).y, ArrayExtensions.Get<IPoint2>(_points, _b + EmbeddedArrays.GetInt(1)).x, ArrayExtensions.Get<IPoint2>(_points, _b + EmbeddedArrays.GetInt(1)).y, a.x, a.y) < GeometryHelper2._getAppropriateHitestPaddingBy(strokeWidth))
				{
					return EmbeddedArrays.GetInt(1) != 0;
				}
			}
			return EmbeddedArrays.GetInt(0) != 0;
		}

		/// <summary>
		/// Only another PolylineShape can intersect. Every segment of this line is checked against
		/// every segment of the other, which takes n·m checks, and the search stops at the first
		/// crossing. It reads the other shape's _points directly, which avoids the cloning done by
		/// its points getter.
		/// </summary>
		public override bool _intersectsWith(IShape a)
		{
			if (a is PolylineShape _other)
			{
				for (int _b = EmbeddedArrays.GetInt(0); _b < _points.Count - EmbeddedArrays.GetInt(1); _b += EmbeddedArrays.GetInt(1))
				{
					IPoint2 _c = ArrayExtensions.Get<IPoint2>(_points, _b);
					IPoint2 _d = ArrayExtensions.Get<IPoint2>(_points, _b + EmbeddedArrays.GetInt(1));
					for (int _e = EmbeddedArrays.GetInt(0); _e < _other._points.Count - EmbeddedArrays.GetInt(1); _e += EmbeddedArrays.GetInt(1))
					{
						IPoint2 _f = ArrayExtensions.Get<IPoint2>(_other._points, _e);
						IPoint2 _g = ArrayExtensions.Get<IPoint2>(_other._points, _e + EmbeddedArrays.GetInt(1));
						if (GeometryIntersector._isCross(_c, _d, _f, _g))
						{
							return EmbeddedArrays.GetInt(1) != 0;
						}
					}
				}
			}
			return EmbeddedArrays.GetInt(0) != 0;
		}

		/// <exclude/>
		public override string ShapeTypeName => "polyline";

		/// <summary>
		/// Both "strokeInfo" and "ipolyline" return this shape; any other key goes to the base
		/// class.
		/// </summary>
		public override IInterfaceQueryable queryInterface(string a)
		{
			if (a != "strokeInfo")
			{
				if (a != "ipolyline")
				{
					return base.queryInterface(a);
				}
			}
			return this;
		}

		public override bool equalsWith(IShape a)
		{
			if (a == null)
			{
				return EmbeddedArrays.GetInt(0) != 0;
			}
			if (this == a)
			{
				return EmbeddedArrays.GetInt(1) != 0;
			}
			if (a is PolylineShape _other)
			{
				double? _b = _other.strokeWidth;
				double? _c = strokeWidth;
				// Two null widths match, but null never matches a number, including 0, because the
				// HasValue flags must also agree.
				if (_b.GetValueOrDefault() == _c.GetValueOrDefault() & _b.HasValue == _c.HasValue)
				{
					return PointComparers._pointArrayEqualityComparer._equalsWith(_other._points, _points);
				}
				return EmbeddedArrays.GetInt(0) != 0;
			}
			return EmbeddedArrays.GetInt(0) != 0;
		}

		/// <summary>
		/// Clones each stored point through a second cached delegate and passes strokeWidth on, so
		/// the copy goes through slice and the width check again in the constructor.
		/// </summary>
		public override IShape clone()
		{
			List<IPoint2> _a = this._points;
			Func<IPoint2, IPoint2> _b = PolylineShape.PolylineCloneCache.PointsCloneDelegate;
			if (_b == null)
			{
				_b = new Func<IPoint2, IPoint2>(PolylineShape.PolylineCloneCache.Instance.ClonePointForClone);
				PolylineShape.PolylineCloneCache.PointsCloneDelegate = _b;
			}
			return new PolylineShape(ArrayExtensions.Map<IPoint2, IPoint2>(_a, _b), strokeWidth);
		}

		/// <summary>
		/// Keeps two separate delegate slots, one for the points getter and one for clone, each
		/// filled the first time it is needed; both delegates call IPoint2.clone.
		/// </summary>
		[global::System.Serializable()]
		private sealed class PolylineCloneCache
		{
			public static Func<IPoint2, IPoint2> PointsGetterDelegate;

			public static Func<IPoint2, IPoint2> PointsCloneDelegate;

			public static readonly PolylineShape.PolylineCloneCache Instance = new PolylineShape.PolylineCloneCache();

			public PolylineCloneCache() : base()
			{
			}

			internal IPoint2 ClonePointForGetter(IPoint2 a)
			{
				return a.clone();
			}

			internal IPoint2 ClonePointForClone(IPoint2 a)
			{
				return a.clone();
			}
		}
	}
}
