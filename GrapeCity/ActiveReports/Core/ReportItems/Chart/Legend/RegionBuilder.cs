/*
 * Builds, hit-tests and compares the geometric regions used by chart legends, and adds small size
 * and style value types. RegionBuilder checks its nullable inputs and returns null when any value
 * is missing or out of range; otherwise it wraps them in one of the region classes, whose fields
 * are readonly. Each region reads its type code from EmbeddedArrays, answers point queries through
 * _contains and compares itself structurally through equalsWith. Union and intersection regions
 * pass both containment and equality on to their child regions, so shapes can nest. StyleCloner
 * and StrokeStyleComparer copy and compare IStyle2 values field by field.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Stateless factory. Every build method returns null instead of throwing when its input cannot
	/// form a region, so callers must check the result.
	/// </summary>
	internal class RegionBuilder : IRegionBuilder
	{
		/// <summary>
		/// One shared instance is enough, because the class holds no fields.
		/// </summary>
		public static readonly RegionBuilder defaultRegionBuilder = new RegionBuilder();

		/// <summary>
		/// All four values are required. Width and height are each compared against a lower bound
		/// from EmbeddedArrays, and failing either check returns null. Left and top are not range
		/// checked.
		/// </summary>
		public IShapeRegion buildRectangleRegion(double? left, double? top, double? width, double? height)
		{
			if (left.HasValue && top.HasValue && width.HasValue && height.HasValue)
			{
				double minimum = EmbeddedArrays.GetDouble(0);
				// A NaN width or height also fails this test, because any comparison with NaN is
				// false, so such a rectangle is rejected.
				if (width >= minimum && height >= minimum)
				{
					return new RectangleRegion(left.Value, top.Value, width.Value, height.Value);
				}
			}
			return null;
		}

		public IShapeRegion buildPathRegion(IPath path)
		{
			if (path != null)
			{
				return new PathRegion2(path);
			}
			return null;
		}

		/// <summary>
		/// Unlike the rectangle, the radii are not range checked here. Only a missing value gives a
		/// null result.
		/// </summary>
		public IShapeRegion buildEllipseRegion(double? centerX, double? centerY, double? radiusX, double? radiusY)
		{
			if (centerX.HasValue && centerY.HasValue && radiusX.HasValue && radiusY.HasValue)
			{
				return new EllipseRegion(centerX.Value, centerY.Value, radiusX.Value, radiusY.Value);
			}
			return null;
		}

		/// <summary>
		/// A null or empty list yields null, but a single point still forms a region. The list is
		/// stored by reference, so later changes to it change the polygon.
		/// </summary>
		public IShapeRegion buildPolygonRegion(List<IPoint2> points)
		{
			if (points != null && points.Count > 0)
			{
				return new PolygonRegion(points);
			}
			return null;
		}

		/// <summary>
		/// At least two child regions are required. With zero or one, null is returned instead of a
		/// trivial intersection.
		/// </summary>
		public IShapeRegion buildIntersectionRegion(List<IShapeRegion> regions)
		{
			if (regions != null && regions.Count > 1)
			{
				return new IntersectionRegion(regions);
			}
			return null;
		}

		/// <summary>
		/// Uses the same two-region minimum as the intersection builder.
		/// </summary>
		public IShapeRegion buildUnionRegion(List<IShapeRegion> regions)
		{
			if (regions != null && regions.Count > 1)
			{
				return new UnionRegion(regions);
			}
			return null;
		}
	}

	/// <summary>
	/// Holds the comparers that composite regions use to compare their child lists. The list
	/// comparer is built on the element comparer.
	/// </summary>
	internal class RegionEqualityComparers : ObjectEqualityComparer<IRegion>
	{
		public static readonly RegionEqualityComparers _regionEqualityComparer = new RegionEqualityComparers();

		public static readonly ListEqualityComparer<IRegion> _regionArrayEqualityComparer = new ListEqualityComparer<IRegion>(_regionEqualityComparer);
	}

	/// <summary>
	/// Ellipse described by a center and two radii, all fixed at construction.
	/// </summary>
	internal class EllipseRegion : IEllipseRegion, IShapeRegion, IRegion, IEqualityChecker<IRegion>, IHitTestable3
	{
		private readonly GrapeCity.DataVisualization.Chart.RegionType _type;
		private readonly double _centerX;
		private readonly double _centerY;
		private readonly double _radiusX;
		private readonly double _radiusY;

		public EllipseRegion(double centerX, double centerY, double radiusX, double radiusY)
		{
			_type = (GrapeCity.DataVisualization.Chart.RegionType)EmbeddedArrays.GetInt(2);
			_centerX = centerX;
			_centerY = centerY;
			_radiusX = radiusX;
			_radiusY = radiusY;
		}

		public GrapeCity.DataVisualization.Chart.RegionType Type
		{
			get { return _type; }
		}

		public double CenterX
		{
			get { return _centerX; }
		}

		public double CenterY
		{
			get { return _centerY; }
		}

		public double RadiusX
		{
			get { return _radiusX; }
		}

		public double RadiusY
		{
			get { return _radiusY; }
		}

		/// <summary>
		/// Matches any IEllipseRegion with the same type and exactly equal center and radii. The ==
		/// test applies no tolerance, so a NaN field never matches another region.
		/// </summary>
		public bool equalsWith(IRegion other)
		{
			if (other == null)
			{
				return false;
			}
			if ((object)this == other)
			{
				return true;
			}
			IEllipseRegion ellipse = other as IEllipseRegion;
			if (ellipse != null)
			{
				return Type == ellipse.Type
					&& CenterX == ellipse.CenterX
					&& CenterY == ellipse.CenterY
					&& RadiusX == ellipse.RadiusX
					&& RadiusY == ellipse.RadiusY;
			}
			return false;
		}

		/// <summary>
		/// Passes the stored geometry and the point to GeometryHelper3 unchanged.
		/// </summary>
		public bool _contains(double x, double y)
		{
			return GeometryHelper3._pointInEllipse(_centerX, _centerY, _radiusX, _radiusY, x, y);
		}
	}

	/// <summary>
	/// A point lies inside only if it lies inside every child region.
	/// </summary>
	internal class IntersectionRegion : IGroupRegion, IShapeRegion, IRegion, IEqualityChecker<IRegion>, IHitTestable3
	{
		private readonly GrapeCity.DataVisualization.Chart.RegionType _type;
		private readonly List<IShapeRegion> _regions;

		public IntersectionRegion(List<IShapeRegion> regions)
		{
			_type = (GrapeCity.DataVisualization.Chart.RegionType)EmbeddedArrays.GetInt(19);
			_regions = regions;
		}

		public GrapeCity.DataVisualization.Chart.RegionType Type
		{
			get { return _type; }
		}

		/// <summary>
		/// Exposes the children as IRegion through ArrayExtensions.asArray, and equalsWith uses
		/// this form on both sides.
		/// </summary>
		public List<IRegion> regions
		{
			get { return ArrayExtensions.asArray<IRegion>(_regions); }
		}

		public bool equalsWith(IRegion other)
		{
			if (other == null)
			{
				return false;
			}
			if ((object)this == other)
			{
				return true;
			}
			// Any IGroupRegion is compared by its child list alone. The Type field is not part of
			// the comparison.
			IGroupRegion group = other as IGroupRegion;
			if (group != null)
			{
				return RegionEqualityComparers._regionArrayEqualityComparer._equalsWith(regions, group.regions);
			}
			return false;
		}

		/// <summary>
		/// Stops at the first child that rejects the point. With an empty list the loop never runs
		/// and the result is true, although the builder never creates an intersection with fewer
		/// than two children.
		/// </summary>
		public bool _contains(double x, double y)
		{
			foreach (IShapeRegion region in _regions)
			{
				if (!region._contains(x, y))
				{
					return false;
				}
			}
			return true;
		}
	}

	/// <summary>
	/// Wraps an IPath and leaves both containment and equality to the path itself and
	/// PathContainment.
	/// </summary>
	internal class PathRegion2 : IPathRegion, IShapeRegion, IRegion, IEqualityChecker<IRegion>, IHitTestable3
	{
		private readonly GrapeCity.DataVisualization.Chart.RegionType _type;
		private readonly IPath _path;

		public PathRegion2(IPath path)
		{
			_type = (GrapeCity.DataVisualization.Chart.RegionType)EmbeddedArrays.GetInt(1);
			_path = path;
		}

		public GrapeCity.DataVisualization.Chart.RegionType Type
		{
			get { return _type; }
		}

		public IPath Path
		{
			get { return _path; }
		}

		public bool equalsWith(IRegion other)
		{
			if (other == null)
			{
				return false;
			}
			if ((object)this == other)
			{
				return true;
			}
			IPathRegion pathRegion = other as IPathRegion;
			if (pathRegion != null)
			{
				// Path is non-null whenever the region comes from RegionBuilder, because the
				// builder rejects a null path.
				return Path.equalsWith(pathRegion.Path);
			}
			return false;
		}

		public bool _contains(double x, double y)
		{
			return PathContainment._contain(_path, x, y);
		}
	}

	internal class PolygonRegion : IPolygonRegion, IShapeRegion, IRegion, IEqualityChecker<IRegion>, IHitTestable3
	{
		private readonly GrapeCity.DataVisualization.Chart.RegionType _type;
		private readonly List<IPoint2> _points;

		public PolygonRegion(List<IPoint2> points)
		{
			_type = (GrapeCity.DataVisualization.Chart.RegionType)EmbeddedArrays.GetInt(14);
			_points = points;
		}

		public GrapeCity.DataVisualization.Chart.RegionType Type
		{
			get { return _type; }
		}

		public List<IPoint2> points
		{
			get { return _points; }
		}

		public bool equalsWith(IRegion other)
		{
			if (other == null)
			{
				return false;
			}
			if ((object)this == other)
			{
				return true;
			}
			IPolygonRegion polygon = other as IPolygonRegion;
			if (polygon != null)
			{
				// Equality depends only on the point lists, compared by PointComparers. Type codes
				// are not checked.
				return PointComparers._pointArrayEqualityComparer._equalsWith(points, polygon.points);
			}
			return false;
		}

		/// <summary>
		/// Splits the points into parallel x and y lists in the same order for GeometryHelper3.
		/// Both lists are rebuilt on every call.
		/// </summary>
		public bool _contains(double x, double y)
		{
			List<double> xs = ArrayExtensions.Map<double, IPoint2>(_points, point => point.x);
			List<double> ys = ArrayExtensions.Map<double, IPoint2>(_points, point => point.y);
			return GeometryHelper3._pointInPolygon(xs, ys, x, y);
		}
	}

	internal class RectangleRegion : IRectangleRegion, IShapeRegion, IRegion, IEqualityChecker<IRegion>, IHitTestable3
	{
		private readonly GrapeCity.DataVisualization.Chart.RegionType _type;
		private readonly double _left;
		private readonly double _top;
		private readonly double _width;
		private readonly double _height;

		public RectangleRegion(double left, double top, double width, double height)
		{
			_type = (GrapeCity.DataVisualization.Chart.RegionType)EmbeddedArrays.GetInt(0);
			_left = left;
			_top = top;
			_width = width;
			_height = height;
		}

		public GrapeCity.DataVisualization.Chart.RegionType Type
		{
			get { return _type; }
		}

		public double left
		{
			get { return _left; }
		}

		public double top
		{
			get { return _top; }
		}

		public double width
		{
			get { return _width; }
		}

		public double height
		{
			get { return _height; }
		}

		public bool equalsWith(IRegion other)
		{
			if (other == null)
			{
				return false;
			}
			if ((object)this == other)
			{
				return true;
			}
			IRectangleRegion rectangle = other as IRectangleRegion;
			if (rectangle != null)
			{
				// Uses the same exact comparison as the ellipse: the type plus the four stored
				// doubles.
				return Type == rectangle.Type
					&& left == rectangle.left
					&& top == rectangle.top
					&& width == rectangle.width
					&& height == rectangle.height;
			}
			return false;
		}

		public bool _contains(double x, double y)
		{
			// Passes left, top, width and height unchanged, so how edges count is decided by
			// GeometryHelper3.
			return GeometryHelper3._pointInRectangle(_left, _top, _width, _height, x, y);
		}
	}

	internal class UnionRegion : ICombinedRegion, IShapeRegion, IRegion, IEqualityChecker<IRegion>, IHitTestable3
	{
		private readonly GrapeCity.DataVisualization.Chart.RegionType _type;
		private readonly List<IShapeRegion> _regions;

		public UnionRegion(List<IShapeRegion> regions)
		{
			_type = (GrapeCity.DataVisualization.Chart.RegionType)EmbeddedArrays.GetInt(24);
			_regions = regions;
		}

		public GrapeCity.DataVisualization.Chart.RegionType Type
		{
			get { return _type; }
		}

		public List<IRegion> regions
		{
			get { return ArrayExtensions.asArray<IRegion>(_regions); }
		}

		public bool equalsWith(IRegion other)
		{
			if (other == null)
			{
				return false;
			}
			if ((object)this == other)
			{
				return true;
			}
			ICombinedRegion combined = other as ICombinedRegion;
			if (combined != null)
			{
				return RegionEqualityComparers._regionArrayEqualityComparer._equalsWith(regions, combined.regions);
			}
			return false;
		}

		/// <summary>
		/// Returns true at the first child that contains the point, and false for an empty list.
		/// For example, if the point lies only in the second of three children, two children are
		/// tested before returning.
		/// </summary>
		public bool _contains(double x, double y)
		{
			foreach (IShapeRegion region in _regions)
			{
				if (region._contains(x, y))
				{
					return true;
				}
			}
			return false;
		}
	}

	/// <summary>
	/// Mutable width and height pair. Its setters reject values that fail a NumberUtil type check
	/// or are NaN.
	/// </summary>
	internal class SizeValue : ISize, ICloneable<ISize>, IEqualityChecker<ISize>, IReadOnlySize
	{
		private double _width;
		private double _height;

		public SizeValue(double width, double height)
		{
			// Assigns through the properties, so the constructor applies the same checks as later
			// sets.
			this.width = width;
			this.height = height;
		}

		public double width
		{
			get { return _width; }
			set
			{
				// Throws ChartException2 with an error code from EmbeddedArrays and passes the
				// rejected value in an object array. A value equal to the current one is accepted
				// but causes no write.
				if (NumberUtil.TypeOf(value) != ResourceStrings.LookupString("", 63579) || NumberUtil.isNaN(value))
				{
					throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(17), new object[] { value });
				}
				if (_width != value)
				{
					_width = value;
				}
			}
		}

		public double height
		{
			get { return _height; }
			set
			{
				if (NumberUtil.TypeOf(value) != ResourceStrings.LookupString("", 63510) || NumberUtil.isNaN(value))
				{
					throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(17), new object[] { value });
				}
				if (_height != value)
				{
					_height = value;
				}
			}
		}

		/// <summary>
		/// Builds a new instance from the current values, which runs the setter checks again.
		/// </summary>
		public ISize clone()
		{
			return new SizeValue(width, height);
		}

		/// <summary>
		/// Compares only width and height with ==. A null argument counts as unequal.
		/// </summary>
		public bool equalsWith(ISize other)
		{
			if (other == null)
			{
				return false;
			}
			return width == other.width && height == other.height;
		}
	}

	internal class StrokeStyleComparer : IEquatable<IStyle2>
	{
		public static readonly StrokeStyleComparer _strokeStyleEqualityComparer = new StrokeStyleComparer();

		/// <summary>
		/// Two nulls are equal and a single null is not. Otherwise only the four stroke fields
		/// decide the result; fill and text fields are ignored.
		/// </summary>
		public bool _equalsWith(IStyle2 first, IStyle2 second)
		{
			if (first == null && second == null)
			{
				return true;
			}
			if (first == null || second == null)
			{
				return false;
			}
			if ((object)first == second)
			{
				return true;
			}
			// Colors are compared through ColorComparer. The nullable opacity and width use lifted
			// ==, so two nulls match and a null never equals a value. Dash arrays are compared as
			// strings.
			return first.strokeOpacity == second.strokeOpacity
				&& ColorComparer._colorEqualityComparer._equalsWith(first.stroke, second.stroke)
				&& first.strokeWidth == second.strokeWidth
				&& first.strokeDasharray == second.strokeDasharray;
		}
	}

	/// <summary>
	/// Plain property bag implementing IStyle2. Every property is nullable or a reference type, so
	/// an unset property stays null.
	/// </summary>
	internal class StyleData : IStyle2
	{
		public double? fillOpacity { get; set; }

		public IColor fill { get; set; }

		public double? strokeOpacity { get; set; }

		public IColor stroke { get; set; }

		public double? strokeWidth { get; set; }

		public string strokeDasharray { get; set; }

		public bool? scalingStroke { get; set; }

		public string fontSize { get; set; }

		public string fontFamily { get; set; }

		public string fontWeight { get; set; }

		public GrapeCity.DataVisualization.Chart.FontStyle? fontStyle { get; set; }

		public double? textOpacity { get; set; }

		public string textFill { get; set; }

		public bool? textOverline { get; set; }

		public bool? textLineThrough { get; set; }

		public bool? textUnderline { get; set; }

		public GrapeCity.DataVisualization.Chart.TextWritingMode? textWritingMode { get; set; }
	}

	internal class StyleCloner : ICloner<IStyle2>
	{
		public static readonly StyleCloner _styleCloneMaker = new StyleCloner();

		/// <summary>
		/// Copies each of StyleData's seventeen properties into a new instance. The fill and stroke
		/// colors are assigned directly, not passed through a cloner. A null style throws
		/// NullReferenceException on the first member access.
		/// </summary>
		public IStyle2 _cloneOf(IStyle2 style)
		{
			return new StyleData
			{
				fillOpacity = style.fillOpacity,
				fill = style.fill,
				strokeOpacity = style.strokeOpacity,
				stroke = style.stroke,
				strokeWidth = style.strokeWidth,
				strokeDasharray = style.strokeDasharray,
				scalingStroke = style.scalingStroke,
				fontFamily = style.fontFamily,
				fontSize = style.fontSize,
				fontWeight = style.fontWeight,
				fontStyle = style.fontStyle,
				textOpacity = style.textOpacity,
				textFill = style.textFill,
				textOverline = style.textOverline,
				textLineThrough = style.textLineThrough,
				textUnderline = style.textUnderline,
				textWritingMode = style.textWritingMode
			};
		}
	}
}
