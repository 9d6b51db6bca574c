/*
 * Picks the point where a bubble-callout data label joins its bar, in the coordinates of the given
 * transform matrix. _getJunction reads the label's bounding box and the option's vAlign. For one
 * vAlign value it resets the pointer type and returns the transformed box center. Otherwise it
 * transforms four candidate points on the box edges, and _leastDistanceJunction keeps the one that
 * scores highest against the attachment's y direction or its reverse. It then passes that
 * candidate's index to the label so the pointer is drawn on the matching side.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class BubbleJunctionLayouter2 : JunctionLayouter
	{
		private readonly IDataLabelBar _option;
		private readonly BubbleCalloutShape _label;

		public BubbleJunctionLayouter2(IDataLabelBar option, BubbleCalloutShape label)
		{
			_option = option;
			_label = label;
		}

		public IPoint2 _getJunction(ITransformMatrix xyTransformation, PointAttachmentInfo pointAttachmentInfo)
		{
			var box = _label.GetBoundingBox();
			var vAlign = _option.vAlign;
			// In the center case the pointer type is overwritten with the value from
			// EmbeddedArrays.GetInt(0) before returning, so no pointer chosen on an earlier call
			// is kept.
			if ((int)vAlign == EmbeddedArrays.GetInt(1))
			{
				_label._setPointerType((BubblePointerType)EmbeddedArrays.GetInt(0));
				return TransformHelper._transformPoint(xyTransformation, box.center, null);
			}
			// Candidates keep the order built by _getPointerJunctions, and that position is the
			// index later handed to _setPointerTypeWithIndex.
			var junctions = TransformHelper._transformPoints(xyTransformation, _getPointerJunctions(box));
			if ((int)vAlign == EmbeddedArrays.GetInt(2))
			{
				return _leastDistanceJunction(junctions, pointAttachmentInfo.yDir);
			}
			// Any other vAlign searches along the reversed y direction, which favours the
			// candidate on the opposite side.
			return _leastDistanceJunction(junctions, pointAttachmentInfo.yDir._reverse());
		}

		private List<IPoint2> _getPointerJunctions(IRectangle box)
		{
			// Two candidates are pushed outward by the pointer height, one below the bottom edge
			// and one past the right edge. The other two lie on the top and left edges.
			var pointerHeight = _label.pointerSize.height;
			return new List<IPoint2> {
				GeometryFactory.buildPoint(box.left + box.width / EmbeddedArrays.GetDouble(24), box.bottom + pointerHeight),
				GeometryFactory.buildPoint(box.left + box.width / EmbeddedArrays.GetDouble(24), box.top),
				GeometryFactory.buildPoint(box.left, box.top + box.height / EmbeddedArrays.GetDouble(24)),
				GeometryFactory.buildPoint(box.right + pointerHeight, box.top + box.height / EmbeddedArrays.GetDouble(24)),
			};
		}

		private IPoint2 _leastDistanceJunction(List<IPoint2> points, Vector2D yDir)
		{
			// A candidate replaces the current pick only when its dot product is strictly greater
			// than the best so far, so ties keep the earlier index. If no candidate beats the
			// starting value, index stays at EmbeddedArrays.GetInt(0) and the junction keeps its
			// initial coordinates.
			var dotSmallest = EmbeddedArrays.GetDouble(55);
			var junction = GeometryFactory.buildPoint(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0));
			var index = EmbeddedArrays.GetInt(0);
			for (var i = EmbeddedArrays.GetInt(0);
				i < points.Count;
				i += EmbeddedArrays.GetInt(1))
			{
				var point = points[i];
				// Each point is scored as a vector from the origin, so the score depends on its
				// absolute position, not on its position within the box.
				var dot = yDir.Dot(VectorFactory._buildVector(point.x, point.y));
				if (dot > dotSmallest)
				{
					index = i;
					dotSmallest = dot;
					junction.x = point.x;
					junction.y = point.y;
				}
			}
			_label._setPointerTypeWithIndex(index);
			return junction;
		}
	}
}
