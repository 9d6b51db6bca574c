/*
 * Builds the rectangle attachment for a chart point. The rectangle follows the x and y axis
 * directions of the point's series group, is sized from the point's bounding rectangle and also
 * carries the point's own automatic directions.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class AutoDirRectAttachment : RectAttachmentAgentBase
	{
		public override RectAttachmentInfo rectAttachmentInfo(IInterfaceQueryable point)
		{
			return BuildRectAttachmentInfo(itemView);
		}

		private RectAttachmentInfo BuildRectAttachmentInfo(IPointView point)
		{
			DirectionPair direction = ChartGeometryHelpers._getXYDirection(point._getCartesianSeriesView()._getCartesianGroupView(), null);
			Vector2D dir = direction.xDir;
			Vector2D vertDir = direction.yDir;
			IRectangle size = GetBoundingRect(point);
			// A non-positive width or height is replaced with a fallback from the embedded table,
			// so the rotated rectangle gets a usable size.
			if (size.width <= 0.0)
			{
				size.width = EmbeddedArrays.GetDouble(90);
			}
			if (size.height <= 0.0)
			{
				size.height = EmbeddedArrays.GetDouble(90);
			}
			RectAttachmentInfo result = ChartGeometryHelpers._getRotateRectangleFromRectAndDir(dir, vertDir, size);
			// The axis-direction pair has already been used for the rectangle, so the variable is
			// overwritten with the point-derived auto directions.
			direction = ChartGeometryHelpers._PointAutoDirectionBuilder(point);
			result.AutoXDir = direction.xDir;
			result.AutoYDir = direction.yDir;
			return result;
		}

		public AutoDirRectAttachment(AttachmentHost series)
			: base(series)
		{
		}
	}
}
