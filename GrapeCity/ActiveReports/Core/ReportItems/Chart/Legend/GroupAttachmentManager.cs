/*
 * Positions annotations that belong to an annotation group relative to the group's anchoring text
 * annotation. The group view creates this manager, which passes newly attached rectangle text
 * views into the group. It answers attachment queries by asking the target's layout policy to
 * place the target between two boxes: the inner box, which is the anchor annotation's shape, and
 * an outer box that also encloses the grouped views. _calcOutterBox is also used by the group
 * view's own layout, so both apply the same bounding rule.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class GroupAttachmentManager : AttachmentBase
	{
		private readonly IAnnotationGroupView groupView;

		private readonly List<IRectangleTextAnnotationView> groupedViews;

		public override string _type()
		{
			return ResourceStrings.LookupString("", 57610);
		}

		private RotatedRectangle GetOuterBox()
		{
			return _calcOutterBox(GetInnerBox(), groupedViews);
		}

		private RotatedRectangle GetInnerBox()
		{
			return groupView._positionTextAnnotation()._toShape();
		}

		/// <summary>
		/// Returns null when the target is null, exposes no layout policy, or the anchor annotation
		/// has no shape yet; otherwise it returns the four corners of the rotated rectangle the
		/// policy chooses.
		/// </summary>
		public override RectAttachmentInfo rectAttachmentInfo(IInterfaceQueryable target)
		{
			if (target != null)
			{
				ILayoutPolicy policy = _queryInterface(target, ResourceStrings.LookupString("", 60567)) as ILayoutPolicy;
				if (policy != null)
				{
					RotatedRectangle inner = GetInnerBox();
					if (inner != null)
					{
						RotatedRectangle box = policy.layoutWithInnerAndOutterRotateRect(inner, GetOuterBox());
						return new RectAttachmentInfo(){leftTop = box.leftTop, leftBottom = box.leftBottom, rightTop = box.rightTop, rightBottom = box.rightBottom};
					}
				}
			}

			return null;
		}

		public GroupAttachmentManager(IAnnotationGroupView groupView)
		{
			this.groupView = groupView;
			groupedViews = ArrayExtensions.slice<IRectangleTextAnnotationView>(groupView._getGroupedViews());
		}

		public override void _onAttached(IOverlayView3 view)
		{
			if (view is IRectangleTextAnnotationView)
			{
				groupView._attach(view as IRectangleTextAnnotationView);
			}
		}

		/// <summary>
		/// Measures the bounding box in the inner box's own rotated frame. Every corner and
		/// polyline point is rotated by the negative inner angle so the box becomes axis-aligned,
		/// min and max give the width and height, and only the center is rotated back. With angle
		/// 0, inner corners spanning x 0–10 and y 0–4 plus one polyline spanning x 8–20 and y 2–6
		/// give width 20 and height 6.
		/// </summary>
		public static RotatedRectangle _calcOutterBox(RotatedRectangle innerBox, List<IRectangleTextAnnotationView> views)
		{
			// With no grouped views the inner box instance itself is returned.
			if (views.Count == 0)
			{
				return innerBox;
			}

			double angle = -innerBox.angle;
			ITransformMatrix matrix = new Matrix2D(null);
			matrix.rotate(angle, null);
			List<double> xs = new List<double>(){innerBox.leftTop.x, innerBox.rightTop.x, innerBox.leftBottom.x, innerBox.rightBottom.x};
			List<double> ys = new List<double>(){innerBox.leftTop.y, innerBox.rightTop.y, innerBox.leftBottom.y, innerBox.rightBottom.y};
			foreach (IRectangleTextAnnotationView view in views)
			{
				// Views that expose no polyline add no points, so they do not widen the box.
				IPolyline polyline = view.queryInterface(ResourceStrings.LookupString("", 57570)) as IPolyline;
				if (polyline != null)
				{
					ArrayExtensions.Append<double>(xs, ArrayExtensions.toArray<double>(polyline._xs()));
					ArrayExtensions.Append<double>(ys, ArrayExtensions.toArray<double>(polyline._ys()));
				}
			}

			IPointData transformed = TransformHelper._transformCurve(matrix, xs, ys);
			xs = transformed._xs;
			ys = transformed._ys;
			double left = MathHelper.min(ArrayExtensions.toArray<double>(xs));
			double top = MathHelper.min(ArrayExtensions.toArray<double>(ys));
			double width = MathHelper.max(ArrayExtensions.toArray<double>(xs)) - left;
			double height = MathHelper.max(ArrayExtensions.toArray<double>(ys)) - top;
			IPoint2 center = GeometryFactory.buildPoint(left + width / EmbeddedArrays.GetDouble(24), top + height / EmbeddedArrays.GetDouble(24));
			matrix.reset();
			matrix.rotate(-angle, null);
			center = TransformHelper._transformPoint(matrix, center, null);
			return new RotatedRectangle(center.x, center.y, width, height, innerBox.angle);
		}
	}
}
