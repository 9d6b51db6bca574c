/*
 * Holds a six-point funnel outline (top corners, neck points and bottom corners) and derives
 * widths, a bounding box, a centre and scaled copies from it. The points are set only by the
 * constructor. The points property rebuilds the list on every call, in perimeter order leftTop,
 * rightTop, rightNeck, rightBottom, leftBottom, leftNeck, and XValues, YValues, _rectangle and
 * center all read through it. scale returns a new shape, and clone copies each point.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class FunnelShape2 : ICloneable<FunnelShape2>
	{
		private IPoint2 leftTopPoint = null;

		private IPoint2 rightTopPoint = null;

		private IPoint2 leftNeckPoint = null;

		private IPoint2 rightNeckPoint = null;

		private IPoint2 leftBottomPoint = null;

		private IPoint2 rightBottomPoint = null;

		public IPoint2 leftTop
		{
			get
			{
				return leftTopPoint;
			}
			private set
			{
				leftTopPoint = value;
			}
		}

		public IPoint2 rightTop
		{
			get
			{
				return rightTopPoint;
			}
			private set
			{
				rightTopPoint = value;
			}
		}

		public IPoint2 leftNeck
		{
			get
			{
				return leftNeckPoint;
			}
			private set
			{
				leftNeckPoint = value;
			}
		}

		public IPoint2 rightNeck
		{
			get
			{
				return rightNeckPoint;
			}
			private set
			{
				rightNeckPoint = value;
			}
		}

		public IPoint2 leftBottom
		{
			get
			{
				return leftBottomPoint;
			}
			private set
			{
				leftBottomPoint = value;
			}
		}

		public IPoint2 rightBottom
		{
			get
			{
				return rightBottomPoint;
			}
			private set
			{
				rightBottomPoint = value;
			}
		}

		/// <summary>
		/// Parameters follow perimeter order rather than field order; scale and clone rely on this
		/// when passing points by position.
		/// </summary>
		public FunnelShape2(IPoint2 leftTop, IPoint2 rightTop, IPoint2 rightNeck, IPoint2 rightBottom, IPoint2 leftBottom, IPoint2 leftNeck)
		{
			this.leftTop = leftTop;
			this.rightTop = rightTop;
			this.leftNeck = leftNeck;
			this.rightNeck = rightNeck;
			this.leftBottom = leftBottom;
			this.rightBottom = rightBottom;
		}

		/// <summary>
		/// Returns null if either factor is NaN. Rotating by the angle between the funnel axis and
		/// the vertical, scaling and rotating back scales along the funnel's own axis rather than
		/// the page axes.
		/// </summary>
		public FunnelShape2 scale(double transformX, double transformY)
		{
			if ((double.IsNaN(transformX)) || (double.IsNaN(transformY)))
			{
				return null;
			}

			IPoint2 center = GeometryFactory.buildPoint((leftTop.x + rightTop.x) / 2, (leftTop.y + rightTop.y) / 2);
			IPoint2 bottomCenter = GeometryFactory.buildPoint((leftBottom.x + rightBottom.x) / 2, (leftBottom.y + rightBottom.y) / 2);
			// Despite its name, this is the midpoint of the axis, halfway between the top-edge and
			// bottom-edge midpoints; for top corners (0,0),(10,0) and bottom corners (3,20),(7,20)
			// it is (5,10).
			IPoint2 topCenter = GeometryFactory.buildPoint((center.x + bottomCenter.x) / 2, (center.y + bottomCenter.y) / 2);
			double angle = VectorFactory._buildVectorByTwoPoints(bottomCenter.x, bottomCenter.y, center.x, center.y)._angle(VectorFactory._buildVerticalVector());
			Matrix2D matrix = new Matrix2D(null);
			ITransformMatrix tf = matrix;
			tf.rotate(angle, null);
			tf.scale(transformX, transformY);
			tf.rotate((-angle), null);
			IPoint2 oldtopCenter = TransformHelper._transformPoint(matrix, topCenter, null);
			// Transforming the pivot and then shifting by the difference keeps it fixed, so the
			// shape grows or shrinks about the middle of its axis.
			tf.translate(topCenter.x - oldtopCenter.x, topCenter.y - oldtopCenter.y);
			List<IPoint2> result = TransformHelper._transformPoints(matrix, points);
			// Indices 0 to 5 come from points in perimeter order, which matches the constructor's
			// parameter order.
			return new FunnelShape2(ArrayExtensions.Get(result, 0), ArrayExtensions.Get(result, 1), ArrayExtensions.Get(result, 2), ArrayExtensions.Get(result, 3), ArrayExtensions.Get(result, 4), ArrayExtensions.Get(result, 5));
		}

		public double topWidth()
		{
			return GeometryHelper2.DisPointToPoint(leftTop, rightTop);
		}

		public double bottomWidth()
		{
			return GeometryHelper2.DisPointToPoint(leftBottom, rightBottom);
		}

		public List<IPoint2> points
		{
			get
			{
				return new List<IPoint2>
				{
					leftTop,
					rightTop,
					rightNeck,
					rightBottom,
					leftBottom,
					leftNeck
				};
			}
		}

		/// <summary>
		/// Axis-aligned bounding box of all six points; the example above gives x 0 to 10 and y 0
		/// to 20, i.e. (0,0,10,20).
		/// </summary>
		public IRectangle _rectangle()
		{
			double min_x = MathHelper.min(ArrayExtensions.toArray(XValues));
			double min_y = MathHelper.min(ArrayExtensions.toArray(YValues));
			double width = MathHelper.max(ArrayExtensions.toArray(XValues)) - min_x;
			double height = MathHelper.max(ArrayExtensions.toArray(YValues)) - min_y;
			return GeometryFactory.buildRectangle(min_x, min_y, width, height);
		}

		public List<double> XValues
		{
			get
			{
				return points.Select((IPoint2 p) => p.x).ToList();
			}
		}

		public List<double> YValues
		{
			get
			{
				return points.Select((IPoint2 p) => p.y).ToList();
			}
		}

		/// <summary>
		/// This is the bounding-box centre, not the top-edge midpoint used in scale; for the
		/// example it is (5,10).
		/// </summary>
		public IPoint2 center
		{
			get
			{
				return _rectangle().center;
			}
		}

		/// <summary>
		/// The same instance is equal at once; otherwise every point is compared with its
		/// counterpart by name.
		/// </summary>
		public bool equalsWith(FunnelShape2 otherPis)
		{
			if (!(ReferenceEquals(this, otherPis)))
			{
				return leftTop.equalsWith(otherPis.leftTop) && rightTop.equalsWith(otherPis.rightTop) && leftNeck.equalsWith(otherPis.leftNeck) && rightNeck.equalsWith(otherPis.rightNeck) && leftBottom.equalsWith(otherPis.leftBottom) && rightBottom.equalsWith(otherPis.rightBottom);
			}

			return true;
		}

		/// <summary>
		/// Each point is cloned and passed in constructor order, so the copy shares no point with
		/// this shape.
		/// </summary>
		public FunnelShape2 clone()
		{
			return new FunnelShape2(leftTop.clone(), rightTop.clone(), rightNeck.clone(), rightBottom.clone(), leftBottom.clone(), leftNeck.clone());
		}
	}
}
