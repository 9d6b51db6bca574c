/*
 * Chooses where a plain-shape data label joins, based on the option's vAlign. One value uses the
 * box center. A second uses a point on the top edge at box.left plus the width divided by
 * EmbeddedArrays.GetDouble(24). Any other value uses the same x on the bottom edge. The chosen
 * point is transformed by the given matrix, and pointAttachmentInfo is not read.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ShapeJunctionLayouter : JunctionLayouter
	{
		private readonly IDataLabelBar _option;
		private readonly IJunctionHostAlt _label;

		public ShapeJunctionLayouter(IDataLabelBar option, IJunctionHostAlt label)
		{
			_option = option;
			_label = label;
		}

		public IPoint2 _getJunction(ITransformMatrix xyTransformation, PointAttachmentInfo pointAttachmentInfo)
		{
			var box = _label.GetBoundingBox();
			var vAlign = _option.vAlign;
			if ((int)vAlign == EmbeddedArrays.GetInt(1))
			{
				return TransformHelper._transformPoint(xyTransformation, box.center, null);
			}
			if ((int)vAlign == EmbeddedArrays.GetInt(2))
			{
				return TransformHelper._transformPoint(xyTransformation, GeometryFactory.buildPoint(box.left + box.width / EmbeddedArrays.GetDouble(24), box.top), null);
			}
			return TransformHelper._transformPoint(xyTransformation, GeometryFactory.buildPoint(box.left + box.width / EmbeddedArrays.GetDouble(24), box.bottom), null);
		}
	}
}
