/*
 * Places a chart label connector from a point attachment and can draw a connecting line from the
 * attachment point to its outline. BindAgent obtains an attachment agent from the owner.
 * LayoutAttachment passes its PointAttachmentInfo to ApplyAttachmentInfo, which sets the
 * connection point, rotation, optional mirroring and junction point. It then builds matrixSource,
 * which moves the junction onto the connection point. ApplyConnectionTransform later rebuilds
 * matrixSource from that stored shape state before rendering and before geometry queries, so it
 * relies on ApplyAttachmentInfo having run first. The connecting line starts at anchorPoint and
 * ends where it first meets the transformed outline.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ConnectorLine : SizedBox, IBoundingRectangleProvider2, IInterfaceQueryable
	{
		/// <summary>
		/// Backs showConnectingLine; while it is off, IsFarFromConnection returns the stored flag
		/// instead of measuring.
		/// </summary>
		private bool connectingLineVisible;

		/// <summary>
		/// Attachment point taken from the last ApplyAttachmentInfo; starts the connecting line and
		/// is the reference for the distance test.
		/// </summary>
		protected IPoint2 anchorPoint;

		/// <summary>
		/// Outline crossing of the most recent drawn connecting line; updated only when a line is
		/// actually drawn.
		/// </summary>
		protected IPoint2 intersectionPoint;

		public bool showConnectingLine
		{
			get
			{
				return connectingLineVisible;
			}
			set
			{
				connectingLineVisible = value;
			}
		}

		public ConnectorLine(double? width = null, double? height = null, double? relativeRotate = null) : base(width, height, relativeRotate)
		{
			connectingLineVisible = EmbeddedArrays.GetInt(0) != 0;
		}

		/// <summary>
		/// Returns one point on each edge of the untransformed shape, in the order top, left,
		/// right, bottom, offsetting along the edge by width or height divided by a stored
		/// constant.
		/// </summary>
		protected List<IPoint2> GetEdgeMidpoints()
		{
			IPositionedShape shape = _getMatrixTransformInfo() as IPositionedShape;
			double width = shape._getWidth();
			double height = shape._getHeight();
			double left = shape._getLeft();
			double top = shape._getTop();
			return new List<IPoint2>
			{
				GeometryFactory.buildPoint(left + width / EmbeddedArrays.GetDouble(24), top),
				GeometryFactory.buildPoint(left, top + height / EmbeddedArrays.GetDouble(24)),
				GeometryFactory.buildPoint(left + width, top + height / EmbeddedArrays.GetDouble(24)),
				GeometryFactory.buildPoint(left + width / EmbeddedArrays.GetDouble(24), top + height)
			};
		}

		/// <summary>
		/// Transforms the edge points by the rotation and scale matrix, splits them into x and y
		/// lists, and lets PointCalculator._farthestPoint choose one using attachmentInfo.yDir; the
		/// choice becomes the junction point.
		/// </summary>
		protected virtual IPoint2 FindJunctionPoint(PointAttachmentInfo attachmentInfo, ITransformMatrix matrix)
		{
			List<IPoint2> points = TransformHelper._transformPoints(matrix, GetEdgeMidpoints());
			List<double> xs = ArrayExtensions.Map<double, IPoint2>(points, point => point.x);
			List<double> ys = ArrayExtensions.Map<double, IPoint2>(points, point => point.y);
			Vector2D farthest = PointCalculator._farthestPoint(xs, ys, attachmentInfo.yDir);
			return GeometryFactory.buildPoint(farthest.X, farthest.Y);
		}

		/// <summary>
		/// Returns null when there is no owner or the owner offers no agent for the looked-up key;
		/// otherwise binds the agent to this connector first.
		/// </summary>
		public override IAttachmentAgent BindAgent(IAttachmentAgentProvider ownerAgent)
		{
			if (ownerAgent != null)
			{
				IAttachmentAgent agent = ownerAgent._queryAttachmentAgent(ResourceStrings.LookupString("", 58040), this);
				if (agent != null)
				{
					_bindAttachmentAgent(agent);
					return agent;
				}
			}
			return null;
		}

		protected override void LayoutContent(IChartRenderer renderer, IRenderContext context)
		{
			base.LayoutContent(renderer, context);
			// Runs after base layout so the positioned shape takes the final box size;
			// ConnectorFrame's override adds the stroke width here.
			UpdateSize(renderer);
		}

		protected override void LayoutAttachment(IChartRenderer renderer, IAttachmentAgent agent, IRenderContext context)
		{
			// Only point attachments position the connector; other agents, and a null attachment
			// info, leave the layout unchanged.
			if (agent is PointAttachmentAgent)
			{
				PointAttachmentInfo attachmentInfo = (agent as PointAttachmentAgent).pointAttachmentInfo(this);
				if (attachmentInfo != null)
				{
					ApplyAttachmentInfo(attachmentInfo);
				}
				return;
			}
		}

		protected virtual void UpdateSize(IChartRenderer renderer)
		{
			IPositionedShape shape = _getMatrixTransformInfo() as IPositionedShape;
			shape._setWidth(base.width);
			shape._setHeight(base.height);
		}

		protected virtual bool IsFarFromConnection()
		{
			if (connectingLineVisible)
			{
				// Compares squared distance, so the stored threshold is in squared units; a
				// connection point within it suppresses the line.
				return GeometryHelper2.DisPointToPointSquare((_getMatrixTransformInfo() as IPositionedShape)._getConnectionPoint(), anchorPoint) > EmbeddedArrays.GetDouble(26);
			}
			return EmbeddedArrays.GetInt(0) != 0;
		}

		/// <summary>
		/// Every cast of _getMatrixTransformInfo() to IPositionedShape in this class depends on
		/// this returning ConnectorBounds.
		/// </summary>
		protected override IRotatableShape CreateMatrixTransformInfo()
		{
			return new ConnectorBounds();
		}

		protected void ApplyAttachmentInfo(PointAttachmentInfo attachmentInfo)
		{
			if (attachmentInfo == null)
			{
				return;
			}
			IPositionedShape shape = _getMatrixTransformInfo() as IPositionedShape;
			IPoint2 connectionPoint = ComputeConnectionPoint(attachmentInfo.point, attachmentInfo.xOffsetDir, attachmentInfo.yOffsetDir);
			// A null connection point aborts before any shape state or matrixSource changes.
			if (connectionPoint == null)
			{
				return;
			}
			shape._setConnectionPoint(connectionPoint.x, connectionPoint.y);
			bool flipped = EmbeddedArrays.GetInt(0) != 0;
			// Rotation is xDir's angle from horizontal plus relativeRotate; an explicit rotate
			// replaces both.
			double rotation = attachmentInfo.xDir._angle(VectorFactory._buildHorizontalVector());
			if (relativeRotate.HasValue)
			{
				rotation += relativeRotate.Value;
			}
			rotation = rotate.HasValue ? rotate.Value : rotation;
			// A negative cross product means yDir and xDir form a mirrored frame; the shape is
			// then turned by PI and its X scale multiplied by a stored factor.
			if (attachmentInfo.yDir._cross(attachmentInfo.xDir) < EmbeddedArrays.GetDouble(0))
			{
				flipped = EmbeddedArrays.GetInt(1) != 0;
				rotation -= MathHelper.PI;
			}
			shape._setRotation(rotation);
			if (flipped)
			{
				shape._setScaleX(shape._getScaleX() * EmbeddedArrays.GetDouble(25));
			}
			anchorPoint = attachmentInfo.point.clone();
			Matrix2D matrix = new Matrix2D(null);
			// Rotates about the shape centre (left and top plus width and height over a stored
			// constant), then scales; the junction is found in this transformed space.
			matrix.rotate(shape._getRotation(), GeometryFactory.buildPoint(shape._getLeft() + shape._getWidth() / EmbeddedArrays.GetDouble(24), shape._getTop() + shape._getHeight() / EmbeddedArrays.GetDouble(24)));
			matrix.scale(shape._getScaleX(), shape._getScaleY());
			IPoint2 junctionPoint = FindJunctionPoint(attachmentInfo, matrix);
			shape._setJunctionPoint(junctionPoint.x, junctionPoint.y);
			matrixSource = new Matrix2D(null);
			// Translates by connection minus junction, so the junction lands on the connection
			// point; for example, connection (100,50) and junction (40,30) give a shift of (60,20)
			// before the rotation-scale matrix is combined.
			matrixSource.translate(shape._getConnectionPoint().x - shape._getJunctionPoint().x, shape._getConnectionPoint().y - shape._getJunctionPoint().y);
			matrixSource.transform(matrix);
		}

		/// <summary>
		/// Rebuilds matrixSource in place from the stored rotation, scale, connection and junction
		/// points without choosing a new junction, so later size changes are reflected; returns
		/// early when no connection point is set.
		/// </summary>
		protected void ApplyConnectionTransform(IRotatableShape transformInfo)
		{
			IPoint2 junctionPoint = null;
			IPositionedShape shape = transformInfo as IPositionedShape;
			IPoint2 connectionPoint = shape._getConnectionPoint();
			if (connectionPoint == null)
			{
				return;
			}
			Matrix2D matrix = new Matrix2D(null);
			matrix.rotate(shape._getRotation(), GeometryFactory.buildPoint(shape._getLeft() + shape._getWidth() / EmbeddedArrays.GetDouble(24), shape._getTop() + shape._getHeight() / EmbeddedArrays.GetDouble(24)));
			matrix.scale(transformInfo._getScaleX(), transformInfo._getScaleY());
			junctionPoint = shape._getJunctionPoint();
			matrixSource.reset();
			matrixSource.translate(connectionPoint.x - junctionPoint.x, connectionPoint.y - junctionPoint.y);
			matrixSource.transform(matrix);
		}

		protected override void RenderLabelContent(IChartRenderer renderer, IRenderContext context)
		{
			// Base label content is rendered first, then the transform is refreshed so the line
			// meets the outline at the shape's current size.
			base.RenderLabelContent(renderer, context);
			ApplyConnectionTransform(_getMatrixTransformInfo());
			DrawConnectingLine(renderer, context);
		}

		private void DrawConnectingLine(IChartRenderer renderer, IRenderContext context)
		{
			IPositionedShape shape = _getMatrixTransformInfo() as IPositionedShape;
			if (shape._getConnectionPoint() == null || !IsFarFromConnection())
			{
				return;
			}
			IPoint2 intersection = null;
			double width = shape._getWidth();
			double height = shape._getHeight();
			double left = shape._getLeft();
			double top = shape._getTop();
			// Corners are listed in outline order, so consecutive entries form the edges.
			List<IPoint2> corners = new List<IPoint2>
			{
				GeometryFactory.buildPoint(left, top),
				GeometryFactory.buildPoint(left + width, top),
				GeometryFactory.buildPoint(left + width, top + height),
				GeometryFactory.buildPoint(left, top + height)
			};
			corners = TransformHelper._transformPoints(matrixSource, corners);
			IPoint2 center = TransformHelper._transformPoint(matrixSource, GeometryFactory.buildPoint(left + width / EmbeddedArrays.GetDouble(24), top + height / EmbeddedArrays.GetDouble(24)), null);
			for (int index = EmbeddedArrays.GetInt(0); index < corners.Count; index += EmbeddedArrays.GetInt(1))
			{
				// Wraps the last corner back to the first, closing the outline; with four corners,
				// index 3 pairs with 0.
				int nextIndex = (index + EmbeddedArrays.GetInt(1)) % corners.Count;
				// Keeps the first edge crossed by the segment from anchor to transformed centre;
				// when none is crossed, for example with the anchor inside the shape, no line is
				// drawn.
				intersection = GeometryHelper2.getSegmentsIntersection(ArrayExtensions.Get<IPoint2>(corners, index), ArrayExtensions.Get<IPoint2>(corners, nextIndex), anchorPoint, center);
				if (intersection != null)
				{
					break;
				}
			}
			if (intersection == null)
			{
				return;
			}
			intersectionPoint = intersection;
			renderer.beginTransform();
			StyleBuilder._applyStyle(renderer, CreateStrokeStyle());
			// Both endpoints are already in transformed chart space, so no matrix is passed.
			renderer.drawLine(anchorPoint.x, anchorPoint.y, intersectionPoint.x, intersectionPoint.y, null, null);
			renderer.restoreTransform();
		}

		/// <summary>
		/// A plain connector has no body of its own; only the connecting line from
		/// RenderLabelContent is drawn, and ConnectorFrame overrides this to add its outline.
		/// </summary>
		protected override void RenderContent(IChartRenderer renderer, IRenderContext context)
		{
		}

		/// <summary>
		/// Builds the connecting line's stroke from a looked-up resource string and a stored
		/// integer; subclasses may replace it.
		/// </summary>
		protected virtual IStyle2 CreateStrokeStyle()
		{
			return StyleBuilder._buildStrokeStyle(null, ResourceStrings.LookupString("", 60670), EmbeddedArrays.GetInt(24), null, null);
		}

		/// <summary>
		/// Returns null until an attachment has created matrixSource; otherwise returns the
		/// axis-aligned box of the four transformed corners, e.g. corner x values 10, 30, 5, 25
		/// give x 5 and width 25.
		/// </summary>
		public IRectangle _getBoundingRectangle()
		{
			if (matrixSource == null)
			{
				return null;
			}
			IPositionedShape shape = _getMatrixTransformInfo() as IPositionedShape;
			ApplyConnectionTransform(shape);
			double width = shape._getWidth();
			double height = shape._getHeight();
			double left = shape._getLeft();
			double top = shape._getTop();
			// A zero width or height collapses both to zero, so a degenerate shape reports a
			// point-sized box.
			if (width == EmbeddedArrays.GetDouble(0) || height == EmbeddedArrays.GetDouble(0))
			{
				width = (height = EmbeddedArrays.GetDouble(0));
			}
			IPointData curve = TransformHelper._transformCurve(matrixSource, new List<double>
			{
				left,
				left + width,
				left,
				left + width
			}, new List<double>
			{
				top,
				top,
				top + height,
				top + height
			});
			double x = MathHelper.min(ArrayExtensions.toArray(curve._xs));
			double y = MathHelper.min(ArrayExtensions.toArray(curve._ys));
			double num = MathHelper.max(ArrayExtensions.toArray(curve._xs)) - x;
			double num2 = MathHelper.max(ArrayExtensions.toArray(curve._ys)) - y;
			return GeometryFactory.buildRectangle(x, y, num, num2);
		}

		/// <summary>
		/// Pairs the transformed centre with the untransformed width, height and rotation; it has
		/// the same null and zero-size rules as _getBoundingRectangle.
		/// </summary>
		public RotatedRectangle _toShape()
		{
			double width = 0.0;
			double height = 0.0;
			double left = 0.0;
			double top = 0.0;
			if (matrixSource == null)
			{
				return null;
			}
			IPositionedShape shape = _getMatrixTransformInfo() as IPositionedShape;
			ApplyConnectionTransform(shape);
			width = shape._getWidth();
			height = shape._getHeight();
			left = shape._getLeft();
			top = shape._getTop();
			if (width == EmbeddedArrays.GetDouble(0) || height == EmbeddedArrays.GetDouble(0))
			{
				width = (height = EmbeddedArrays.GetDouble(0));
			}
			IPoint2 center = TransformHelper._transformPoint(matrixSource, GeometryFactory.buildPoint(left + width / EmbeddedArrays.GetDouble(24), top + height / EmbeddedArrays.GetDouble(24)), null);
			return new RotatedRectangle(center.x, center.y, width, height, _getMatrixTransformInfo()._getRotation());
		}

		public override IInterfaceQueryable queryInterface(string interfaceName)
		{
			// One looked-up interface name yields ClonedBounds.Pack(this); all other names go to
			// the base class.
			if (interfaceName == ResourceStrings.LookupString("", 60391))
			{
				return ClonedBounds.Pack(this);
			}
			return base.queryInterface(interfaceName);
		}
	}
}
