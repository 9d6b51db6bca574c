/*
 * Static helpers that build a rotation matrix and map single points, point lists or parallel
 * coordinate lists through an ITransformMatrix. Two helpers combine a scale or a translation into
 * an existing matrix in place.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class TransformHelper
	{
		public static ITransformMatrix _buildRotateMatrix(double a, IPoint2 b = null)
		{
			Matrix2D d = new Matrix2D(null);
			d.rotate(a, b);
			return d;
		}
		public static IPoint2 _transformPoint(ITransformMatrix a, IPoint2 b, IPoint2 c = null)
		{
			return a.transformPoint(b.x, b.y, c);
		}
		public static List<IPoint2> _transformPoints(ITransformMatrix a, List<IPoint2> b)
		{
			return ArrayExtensions.Map<IPoint2, IPoint2>(b, u => _transformPoint(a, u));
		}
		public static IPointData _transformCurve(ITransformMatrix a, List<double> b, List<double> c)
		{
			// The xs and ys lists are paired by index, so unequal lengths throw before any point
			// is mapped.
			if (b.Count != c.Count)
			{
				throw new ChartErrorException(ErrorCode.ArgumentMustBeArray, b, c);
			}

			PathData d = new PathData(new List<double>(), new List<double>());
			for (int e = 0, f = b.Count; e < f; e++)
			{
				IPoint2 g = a.transformPoint(b[e], c[e]);
				ArrayExtensions.Append(d._xs, g.x);
				ArrayExtensions.Append(d._ys, g.y);
			}
			return d;
		}
		public static List<double> _transformCoordinatePoint(ITransformMatrix a, double b, double c,
			List<double> d = null)
		{
			if (d == null)
			{
				d = new List<double>();
			}

			IPoint2 e = a.transformPoint(b, c);
			// A list with fewer than two entries is replaced by a new one, so callers must use the
			// returned list.
			if (d == null || d.Count < 2)
			{
				d = new List<double>();
				d.Add(e.x);
				d.Add(e.y);
			}
			else
			{
				d[0] = (e.x);
				d[1] = (e.y);
			}
			return d;
		}
		public static void _scaleAt(ITransformMatrix a, double b, double c, IPoint2 d = null)
		{
			double e = d == null ? 0 : d.x;
			double f = d == null ? 0 : d.y;
			// This matrix scales about (e, f) and keeps that point fixed: with b=2 and e=10, x' =
			// 2*10 + 10*(1-2) = 10.
			Matrix2D g = new Matrix2D(new List<double>
			{
				b,
				0,
				0,
				c,
				e * (1 - b),
				f * (1 - c)
			});
			a.transform(g);
		}
		public static void _translatePrepend(ITransformMatrix a, double b, double c)
		{
			ITransformMatrix d = new Matrix2D(new List<double>
				{
					1,
					0,
					0,
					1,
					b,
					c
				}
			);
			// The translation is combined with a first, and a is then reset and loaded with that
			// product, so the translation sits on the other side of the product from a plain
			// a.transform call.
			d.transform(a);
			a.reset();
			a.transform(d);
		}
	}
}
