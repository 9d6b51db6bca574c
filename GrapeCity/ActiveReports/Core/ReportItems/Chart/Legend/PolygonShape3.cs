/*
 * Represents a closed polygon as a list of points and provides point hit testing, overlap testing
 * with another polygon, equality and cloning. Overlap uses a separating-axis test over the edge
 * normals of both polygons. Containment first rejects points outside the bounding box and then
 * casts an even-odd ray. Cloning maps each point through a delegate that is created on first use
 * and cached in a static field. The list passed to the constructor is kept by reference, so later
 * changes the caller makes to it change this shape.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PolygonShape3 : ShapeBase3, IPolygonShape, IShape, IInterfaceQueryable, IEqualityChecker<IShape>, ICloneable<IShape>
	{
		private readonly List<IPoint2> _points;

		public List<IPoint2> points => this._points;

		/// <summary>
		/// Stores the caller's list itself, and the points getter returns that same list, so edits
		/// through either change the shape.
		/// </summary>
		public PolygonShape3(List<IPoint2> a) : base()
		{
			_points = a;
		}

		/// <summary>
		/// For every edge of both polygons, takes the edge normal, projects all points of each
		/// polygon onto it and compares the two ranges; a gap on any axis ends the search at once.
		/// A shape that is not a PolygonShape3 gets the same result as a found gap, without any
		/// test.
		/// </summary>
		public override bool _intersectsWith(IShape a)
		{
			if (!(a is PolygonShape3 _b))
			{
				return EmbeddedArrays.GetInt(0) != 0;
			}
			List<PolygonShape3> _y = new List<PolygonShape3>();
			_y.Add(this);
			_y.Add(_b);
			foreach (PolygonShape3 _c in _y)
			{
				List<IPoint2> _d = _c.points;
				for (int _e = EmbeddedArrays.GetInt(0); _e < _d.Count; _e += EmbeddedArrays.GetInt(1))
				{
					IPoint2 _f = ArrayExtensions.Get<IPoint2>(_d, _e);
					// The modulo wraps the last vertex back to the first, so the closing edge is
					// tested too.
					IPoint2 _g = ArrayExtensions.Get<IPoint2>(_d, (_e + EmbeddedArrays.GetInt(1)) % _d.Count);
					// Example: for the edge (0,0) to (2,0), _h is 0 and _i is -2, so each
					// projection is -2·y, which lies along the axis perpendicular to that edge.
					double _h = _g.y - _f.y;
					double _i = _f.x - _g.x;
					// Null means no projection has been taken yet; it stays null only when the
					// polygon has no points.
					double? _j = null;
					double? _k = null;
					foreach (IPoint2 _o in points)
					{
						double _p = _h * _o.x + _i * _o.y;
						if (!_j.HasValue || _p < _j.Value)
						{
							_j = _p;
						}
						if (!_k.HasValue || _p > _k.Value)
						{
							_k = _p;
						}
					}
					double? _l = null;
					double? _m = null;
					foreach (IPoint2 _r in _b.points)
					{
						double _s = _h * _r.x + _i * _r.y;
						if (!_l.HasValue || _s < _l.Value)
						{
							_l = _s;
						}
						if (!_m.HasValue || _s > _m.Value)
						{
							_m = _s;
						}
					}
					// The ranges are disjoint when one polygon's maximum lies below the other's
					// minimum; because the comparison is strict, ranges that only touch count as
					// overlapping.
					if ((!_k.HasValue ? EmbeddedArrays.GetDouble(0) : _k.Value) < (!_l.HasValue ? EmbeddedArrays.GetDouble(0) : _l.Value)
						|| (!_m.HasValue ? EmbeddedArrays.GetDouble(0) : _m.Value) < (!_j.HasValue ? EmbeddedArrays.GetDouble(0) : _j.Value))
					{
						return EmbeddedArrays.GetInt(0) != 0;
					}
				}
			}
			// Reached only when no axis separated the two polygons.
			return EmbeddedArrays.GetInt(1) != 0;
		}

		/// <exclude/>
		public override string ShapeTypeName => "crosspolyline";

		public override IInterfaceQueryable queryInterface(string a)
		{
			if (!(a == "icrosspolyline"))
			{
				return base.queryInterface(a);
			}
			return this;
		}

		/// <summary>
		/// Checks for null, the same instance and the type first; two polygons are then compared
		/// only by their point lists, through the shared point-array comparer.
		/// </summary>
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
			if (a is PolygonShape3 _b)
			{
				return PointComparers._pointArrayEqualityComparer._equalsWith(_b.points, points);
			}
			return EmbeddedArrays.GetInt(0) != 0;
		}

		/// <summary>
		/// Passes every point through the cached cloning delegate and builds a new polygon from the
		/// mapped list.
		/// </summary>
		public override IShape clone()
		{
			List<IPoint2> _a = points;
			Func<IPoint2, IPoint2> _b = PolygonShape3.PolygonCloneCache.CachedCloneDelegate;
			if (_b == null)
			{
				_b = new Func<IPoint2, IPoint2>(PolygonShape3.PolygonCloneCache.Instance.ClonePoint);
				PolygonShape3.PolygonCloneCache.CachedCloneDelegate = _b;
			}
			return new PolygonShape3(ArrayExtensions.Map<IPoint2, IPoint2>(_a, _b));
		}

		/// <summary>
		/// Computes the bounding box from the points and returns early for any point outside it.
		/// Inside the box, casts a horizontal ray and flips the flag for each edge that crosses it
		/// to the right of (a, b), which is the even-odd rule.
		/// </summary>
		public override bool _contains(double a, double b)
		{
			double _d = EmbeddedArrays.GetDouble(2);
			double _e = EmbeddedArrays.GetDouble(2);
			double _f = EmbeddedArrays.GetDouble(2);
			double _g = EmbeddedArrays.GetDouble(2);
			List<IPoint2> _c = points;
			foreach (IPoint2 _j in points)
			{
				_d = _j.x < _d ? _j.x : _d;
				_e = _j.x > _e ? _j.x : _e;
				_f = _j.y < _f ? _j.y : _f;
				_g = _j.y > _g ? _j.y : _g;
			}
			if (a < _d || a > _e || b < _f || b > _g)
			{
				return EmbeddedArrays.GetInt(0) != 0;
			}
			bool _h = EmbeddedArrays.GetInt(0) != 0;
			// _l trails _k by one vertex and starts at the last vertex, so the first edge checked
			// is the closing edge from the last vertex to the first.
			int _l = _c.Count - EmbeddedArrays.GetInt(1);
			int _k = EmbeddedArrays.GetInt(0);
			while (_k < _c.Count)
			{
				// The first test requires the edge to straddle the line y = b, which also excludes
				// horizontal edges and so avoids a zero divisor. The second test compares a with
				// the x where the edge meets that line. Example: for the edge (0,0) to (0,4) and
				// the point (-1,2), the crossing x is 0, and -1 < 0, so the flag flips.
				if (ArrayExtensions.Get<IPoint2>(_c, _k).y > b != ArrayExtensions.Get<IPoint2>(_c, _l).y > b && a < (ArrayExtensions.Get<IPoint2>(_c, _l).x - ArrayExtensions.Get<IPoint2>(_c, _k).x) * (b - ArrayExtensions.Get<IPoint2>(_c, _k).y) / (ArrayExtensions.Get<IPoint2>(_c, _l).y - ArrayExtensions.Get<IPoint2>(_c, _k).y) + ArrayExtensions.Get<IPoint2>(_c, _k).x)
				{
					_h = (_h ? 1 : 0) == EmbeddedArrays.GetInt(0);
				}
				int _m;
				// Moves _l to the old _k and advances _k, so each step examines the next edge.
				_k = (_m = _k) + EmbeddedArrays.GetInt(1);
				_l = _m;
			}
			return _h;
		}

		/// <summary>
		/// Holds the cloning delegate in a static field, so clone() reuses it instead of allocating
		/// a new delegate on every call.
		/// </summary>
		[global::System.Serializable()]
		private sealed class PolygonCloneCache
		{
			public static Func<IPoint2, IPoint2> CachedCloneDelegate;

			public static readonly PolygonShape3.PolygonCloneCache Instance = new PolygonShape3.PolygonCloneCache();

			public PolygonCloneCache() : base()
			{
			}

			internal IPoint2 ClonePoint(IPoint2 a)
			{
				return a.clone();
			}
		}
	}
}
