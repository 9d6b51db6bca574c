/*
 * Holds an immutable arc or ellipse segment: a center point, separate x and y radii, a stroke
 * width, and a start and sweep angle, all fixed at construction. Callers look it up by the name
 * "IArcShape" through queryInterface, and any other name goes to the base class. equalsWith
 * compares all six values, and clone builds a new instance from them. Hit testing through
 * _contains and _intersectsWith returns a fixed result from the embedded table and ignores its
 * arguments.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ArcShape2 : ShapeBase3, IEllipseShape2, IShape, IInterfaceQueryable, IEqualityChecker<IShape>, ICloneable<IShape>
	{
		/// <summary>
		/// The fields are readonly and have no setters, so a shape never changes after
		/// construction; to get different geometry, build a new instance.
		/// </summary>
		readonly IPoint2 _center;
		readonly double _xRadius;
		readonly double _yRadius;
		readonly double _strokeWidth;
		readonly double _startAngle;
		readonly double _sweepAngle;
		public IPoint2 center
		{
			get
			{
				return _center;
			}
		}
		public double xRadius
		{
			get
			{
				return _xRadius;
			}
		}
		public double yRadius
		{
			get
			{
				return _yRadius;
			}
		}
		/// <summary>
		/// This kept accessor returns only the x radius, so it gives a wrong answer for a shape
		/// whose y radius differs.
		/// </summary>
		[System.ObsoleteAttribute("The \"IArcShape.radius\" has been deprecated.")]
		public double radius
		{
			get
			{
				return _xRadius;
			}
		}
		/// <summary>
		/// Returns the same value as strokeWidth; both read _strokeWidth.
		/// </summary>
		[System.ObsoleteAttribute("The \"IArcShape.width\" has been deprecated; please use \"strokeWidth\" instead.")]
		public double width
		{
			get
			{
				return _strokeWidth;
			}
		}
		public double strokeWidth
		{
			get
			{
				return _strokeWidth;
			}
		}
		public double startAngle
		{
			get
			{
				return _startAngle;
			}
		}
		public double sweepAngle
		{
			get
			{
				return _sweepAngle;
			}
		}
		/// <summary>
		/// Stores each argument as given, with no check on range, sign or null.
		/// </summary>
		public ArcShape2(IPoint2 center, double xRadius, double yRadius, double strokeWidth, double startAngle, double sweepAngle)
		{
			_center = center;
			_xRadius = xRadius;
			_yRadius = yRadius;
			_strokeWidth = strokeWidth;
			_startAngle = startAngle;
			_sweepAngle = sweepAngle;
		}
		/// <summary>
		/// Ignores the shape passed in and returns the boolean decoded from entry 0 of the embedded
		/// integer table.
		/// </summary>
		public override bool _intersectsWith(IShape shape)
		{
			return EmbeddedArrays.GetInt(0) != 0;
		}
		public override string ShapeTypeName
		{
			get
			{
				return "ArcShape";
			}
		}
		/// <summary>
		/// Adds "IArcShape" on top of the names the base class answers, so "IShape" and
		/// "IStrokeable" still resolve to this instance.
		/// </summary>
		public override IInterfaceQueryable queryInterface(string name)
		{
			if (name == "IArcShape")
			{
				return this;
			}
			return base.queryInterface(name);
		}
		/// <summary>
		/// A null argument and a non-matching shape both return the entry-0 result, while the same
		/// reference returns the entry-1 result.
		/// </summary>
		public override bool equalsWith(IShape shape)
		{
			if (shape == null)
			{
				return EmbeddedArrays.GetInt(0) != 0;
			}
			if ((object)this == (object)shape)
			{
				return EmbeddedArrays.GetInt(1) != 0;
			}
			// The is test also accepts subclasses, which are then compared on these six values
			// only.
			if (shape is ArcShape2)
			{
				ArcShape2 arc = shape as ArcShape2;
				// The doubles are compared with exact ==, so values that differ only by rounding,
				// or a NaN, make the shapes unequal.
				if (arc.center.equalsWith(center) && arc.xRadius == xRadius && arc.strokeWidth == strokeWidth && arc.yRadius == yRadius && arc.startAngle == startAngle)
				{
					return arc.sweepAngle == sweepAngle;
				}
			}
			return EmbeddedArrays.GetInt(0) != 0;
		}
		/// <summary>
		/// The new instance gets the current center object itself rather than a clone of it.
		/// </summary>
		public override IShape clone()
		{
			return new ArcShape2(center, xRadius, yRadius, strokeWidth, startAngle, sweepAngle);
		}
		/// <summary>
		/// Ignores the coordinates, just as _intersectsWith ignores its shape.
		/// </summary>
		public override bool _contains(double x, double y)
		{
			return EmbeddedArrays.GetInt(0) != 0;
		}
	}
}
