/*
 * Supplies static 2D geometry routines for legend layout and hit testing: segment and line
 * intersection, the angle of a direction, distances from a point to a line, a segment or a point,
 * and picking the nearest or farthest point of a list. The shape helpers ask a shape for a
 * capability through queryInterface with a looked-up name and cast the result. They fall back to
 * null or false when the shape, the point or the capability is missing. No state is kept between
 * calls, so the methods can be called in any order.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class GeometryHelper2
	{
		/// <summary>
		/// This is the squared-distance floor used by farthestPoint, so points no farther than this
		/// from the origin are never chosen.
		/// </summary>
		public const double PRECISION = 1e-8;
		public static bool segmentsIntersect(IPoint2 p1, IPoint2 p2, IPoint2 q1, IPoint2 q2)
		{
			// If the bounding boxes of the two segments do not overlap on x or y, the segments
			// cannot meet, so the cross-product test below is skipped.
			if (Math.Min(p1.x, p2.x) > Math.Max(q1.x, q2.x))
			{
				return false;
			}
			if (Math.Min(q1.x, q2.x) > Math.Max(p1.x, p2.x))
			{
				return false;
			}
			if (Math.Min(p1.y, p2.y) > Math.Max(q1.y, q2.y))
			{
				return false;
			}
			if (Math.Min(q1.y, q2.y) > Math.Max(p1.y, p2.y))
			{
				return false;
			}

			// Each value is a cross product giving the side of a line that an end point lies on:
			// ABC and ABD place q1 and q2 relative to p1-p2, and CDA and CDB place p1 and p2
			// relative to q1-q2.
			double ABC = (q1.x - p1.x) * (p2.y - p1.y) - (p2.x - p1.x) * (q1.y - p1.y);
			double ABD = (q2.x - p1.x) * (p2.y - p1.y) - (p2.x - p1.x) * (q2.y - p1.y);
			double CDA = (p1.x - q1.x) * (q2.y - q1.y) - (q2.x - q1.x) * (p1.y - q1.y);
			double CDB = (p2.x - q1.x) * (q2.y - q1.y) - (q2.x - q1.x) * (p2.y - q1.y);
			// A product of zero or less means the end points lie on opposite sides of the line or
			// on it, so touching ends count as intersecting. Example: p runs (0,0)-(2,2) and q
			// runs (0,2)-(2,0); ABC is -4 and ABD is 4, CDA is 4 and CDB is -4, so both products
			// are negative and the result is true.
			if (ABC * ABD <= 0.0 && CDA * CDB <= 0.0)
			{
				return true;
			}
			return false;
		}

		public static IPoint2 getSegmentsIntersection(IPoint2 p1, IPoint2 p2, IPoint2 q1, IPoint2 q2)
		{
			double dy1 = p2.y - p1.y;
			double dx1 = p1.x - p2.x;
			double dy2 = q2.y - q1.y;
			double dx2 = q1.x - q2.x;
			// A zero denominator means the segments are parallel or collinear, so no single point
			// exists.
			double denominator = dy1 * dx2 - dx1 * dy2;
			if (denominator == 0)
			{
				return null;
			}
			double c2 = dy2 * q1.x + dx2 * q1.y;
			double sideP1 = dy2 * p1.x + dx2 * p1.y - c2;
			double sideP2 = dy2 * p2.x + dx2 * p2.y - c2;
			// Unlike segmentsIntersect, a zero product returns null here, so segments that only
			// touch at an end point give no intersection.
			if (sideP1 * sideP2 >= 0)
			{
				return null;
			}
			double c1 = dy1 * p1.x + dx1 * p1.y;
			double sideQ1 = dy1 * q1.x + dx1 * q1.y - c1;
			double sideQ2 = dy1 * q2.x + dx1 * q2.y - c1;
			if (sideQ1 * sideQ2 >= 0)
			{
				return null;
			}
			// ratio is minus the fraction along p1-p2 at which q's line is crossed, and dx1 holds
			// the negated x step, so the offsets equal that fraction times (p2 - p1). Example: p
			// (0,0)-(2,2) with q (0,2)-(2,0) gives denominator -8, sideP1 4, ratio -0.5 and the
			// point (1,1).
			double ratio = sideP1 / denominator;
			double offsetX = ratio * dx1;
			double offsetY = -ratio * dy1;
			return GeometryFactory.buildPoint(p1.x + offsetX, p1.y + offsetY);
		}

		/// <summary>
		/// Treats both pairs as infinite lines, so the point may lie outside either segment; the
		/// result is null only when the lines are parallel.
		/// </summary>
		public static IPoint2 getLinesIntersection(IPoint2 p1, IPoint2 p2, IPoint2 q1, IPoint2 q2)
		{
			double deno = (p2.y - p1.y) * (q2.x - q1.x) - (p1.x - p2.x) * (q1.y - q2.y);
			if (deno == 0)
			{
				return null;
			}
			double cx = (
				(p2.x - p1.x) * (q2.x - q1.x) * (q1.y - p1.y) + 
				(p2.y - p1.y) * (q2.x - q1.x) * p1.x - 
				(q2.y - q1.y) * (p2.x - p1.x) * q1.x 
				) / deno;
			double cy = -(
				(p2.y - p1.y) * (q2.y - q1.y) * (q1.x - p1.x) +
				(p2.x - p1.x) * (q2.y - q1.y) * p1.y -
				(q2.x - q1.x) * (p2.y - p1.y) * q1.y
				) / deno;
			return GeometryFactory.buildPoint(cx, cy);
		}

		public static double sweep(IPoint2 start, IPoint2 end)
		{
			Vector2D i = VectorFactory._buildVectorByTwoPoints(start.x, start.y, end.x, end.y);
			Vector2D j = VectorFactory._buildHorizontalVector();
			// Acos alone yields only 0 to pi, so the cross-product sign below picks the half-turn
			// and the result covers 0 to 2pi.
			double r = System.Math.Acos((double)(i.Dot(j) / i._magnitude()));
			if (i._cross(j) > 0d)
			{
				// A positive cross product with the horizontal vector mirrors the angle to 2pi -
				// r.
				r = (2 * System.Math.PI) - r;
			}
			return r;
		}

		public static double DisPointToLine(IPoint2 point, IPoint2 lineStart, IPoint2 lineEnd)
		{
			Vector2D d = VectorFactory._buildVectorByTwoPoints(lineStart.x, lineStart.y, lineEnd.x, lineEnd.y);
			Vector2D e = VectorFactory._buildVectorByTwoPoints(lineStart.x, lineStart.y, point.x, point.y);
			// The absolute cross product is the area of the parallelogram spanned by the line and
			// the point, so dividing by the line length leaves the perpendicular distance.
			return System.Math.Abs((double)d._cross(e)) / d._magnitude();
		}
		
		public static double DisPointToSegement(IPoint2 point, IPoint2 segmentStart, IPoint2 segmentEnd)
		{
			double x1 = segmentStart.x;
			double y1 = segmentStart.y;
			double x2 = segmentEnd.x;
			double y2 = segmentEnd.y;
			double x0 = point.x;
			double y0 = point.y;
			double r = (x2 - x1) * (x0 - x1) + (y2 - y1) * (y0 - y1);
			// r is the dot product of the segment with the vector to the point. If r <= 0, the
			// projection falls before segmentStart, so the start is nearest; a zero-length segment
			// also ends here.
			if (r <= 0d)
			{
				return System.Math.Sqrt((x0 - x1) * (x0 - x1) + (y0 - y1) * (y0 - y1));
			}
			double l = (x2 - x1) * (x2 - x1) + (y2 - y1) * (y2 - y1);
			// l is the squared segment length, and r >= l means the projection lies past
			// segmentEnd. Example: for segment (0,0)-(2,0) and point (3,1), r is 6 and l is 4, so
			// the distance to (2,0), sqrt(2), is returned.
			if (r >= l)
			{
				return System.Math.Sqrt((x0 - x2) * (x0 - x2) + (y0 - y2) * (y0 - y2));
			}
			// Here tt lies strictly between 0 and 1 and locates the foot of the perpendicular on
			// the segment.
			double tt = r / l;
			double yt = y1 + (y2 - y1) * tt;
			double xt = x1 + (x2 - x1) * tt;
			return System.Math.Sqrt((x0 - xt) * (x0 - xt) + (yt - y0) * (yt - y0));
		}
		
		public static double DisPointToPoint(IPoint2 p1, IPoint2 p2)
		{
			return System.Math.Sqrt(System.Math.Pow((double)(p2.x - p1.x), 2d) + System.Math.Pow((double)(p2.y - p1.y), 2d));
		}
		
		public static double DisPointToPointSquare(IPoint2 p1, IPoint2 p2)
		{
			// Skips the square root, since ordering by squared distance matches ordering by
			// distance; nearestPoint and farthestPoint rely on this.
			return System.Math.Pow((double)(p2.x - p1.x), 2d) + System.Math.Pow((double)(p2.y - p1.y), 2d);
		}

		public static IPoint2 endPoint(IPoint2 start, Vector2D direction, double length)
		{
			// Rescales direction to the requested length, so only its direction matters; a
			// negative length points backwards.
			Vector2D d = direction._scalar(length / direction._magnitude());
			return GeometryFactory.buildPoint(d.X + start.x, d.Y + start.y);
		}

		public static IPoint2 farthestPoint(IPoint2 origin, List<IPoint2> points)
		{
			// Starting at PRECISION means an empty list, or one whose points all lie within that
			// squared distance, yields null. The strict test keeps the earliest of tied points.
			double dist = PRECISION;
			IPoint2 result = null;
			foreach (IPoint2 e in points)
			{
				double d = DisPointToPointSquare(origin, e);
				if (d > dist)
				{
					dist = d;
					result = e;
				}
			}
			return result;
		}
		
		public static IPoint2 nearestPoint(IPoint2 origin, List<IPoint2> points)
		{
			// An empty list yields null, and the strict test keeps the earliest of tied points.
			double dist = double.MaxValue;
			IPoint2 result = null;
			foreach (IPoint2 e in points)
			{
				double d = DisPointToPointSquare(origin, e);
				if (d < dist)
				{
					dist = d;
					result = e;
				}
			}
			return result;
		}

		public static double _getAppropriateHitestPaddingBy(double? width)
		{
			// Null widths and widths below 1 are raised to 1, so the padding is at least 0.5; for
			// example, width 4 gives 2.
			if (width == null || width < 1)
			{
				width = 1;
			}

			return (double)width.Value / 2;
		}

		public static List<IPoint2> _getShapePoints(IShape shape)
		{
			if (shape != null)
			{
				IInterfaceQueryable c = shape.queryInterface(ResourceStrings.LookupString("", 59084));
				if (c != null)
				{
					// Returns null when the capability is not an IPointsProvider.
					return (c as IPointsProvider)?._getPoints();
				}
			}

			return null;
		}

		public static bool _shapeContainsPoint(IShape shape, IPoint2 point)
		{
			if (shape != null && point != null)
			{
				IInterfaceQueryable c = shape.queryInterface(ResourceStrings.LookupString("", 58591));
				if (c != null)
				{
					// Passes raw coordinates to _contains, whereas the stroke test below passes
					// the point itself to _containsInStroke; a failed cast gives false.
					return (c as IStrokeHitTest)?._contains(point.x, point.y) ?? false;
				}
			}
			return false;
		}

		public static bool _shapeStrokeContainsPoint(IShape shape, IPoint2 point)
		{
			if (shape != null && point != null)
			{
				IInterfaceQueryable c = shape.queryInterface(ResourceStrings.LookupString("", 59423));
				if (c != null)
				{
					return (c as IStrokeHitTest)?._containsInStroke(point) ?? false;
				}
			}
			return false;
		}

		public static bool _whetherIntersect(IShape shape, IShape other)
		{
			if (shape != null && other != null)
			{
				IInterfaceQueryable c = shape.queryInterface(ResourceStrings.LookupString("", 63454));
				if (c != null)
				{
					// Only the first shape is queried; the second is handed to _intersectsWith as
					// is.
					return (c as IStrokeHitTest)?._intersectsWith(other) ?? false;
				}
			}
			return false;
		}
	}
}
