/*
 * Places a data label against a bar on a chart with swapped axes. _filter rejects two axis modes
 * and otherwise follows the series' swap flag. pointAttachmentInfo ignores its argument and always
 * computes from the stored series and alignments. ComputeAttachmentPoint takes x from hAlign and y
 * from vAlign on the annotation bounds, then returns that point with fixed horizontal and vertical
 * direction vectors.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class SwapBarDataLabelAttachment : PointAttachmentAgent
	{
		private readonly AttachmentHost _seriesView;
		private readonly SwapBarHAlign _hAlign;
		private readonly VAlign _vAlign;

		protected AttachmentHost GetSeriesView()
		{
			return _seriesView;
		}

		public override bool _filter(IInterfaceQueryable seriesView)
		{
			var axisMode = GetSeriesView()._getCartesianSeriesView()._getCartesianGroupView()._getCartesianPlotView()._getAxisMode();
			if ((int)axisMode == EmbeddedArrays.GetInt(1) || (int)axisMode == EmbeddedArrays.GetInt(2))
			{
				return EmbeddedArrays.GetInt(0) != 0;
			}
			return GetSeriesView()._getSwapAxes();
		}

		public override PointAttachmentInfo pointAttachmentInfo(IInterfaceQueryable seriesView)
		{
			return ComputeAttachmentPoint(GetSeriesView(), _hAlign, _vAlign);
		}

		public SwapBarDataLabelAttachment(AttachmentHost series, SwapBarHAlign hAlign, VAlign vAlign)
		{
			_seriesView = series;
			_hAlign = hAlign;
			_vAlign = vAlign;
		}

		protected PointAttachmentInfo ComputeAttachmentPoint(AttachmentHost series, SwapBarHAlign hAlign, VAlign vAlign)
		{
			var rect = GetAnnotationBounds(series);
			var point = GeometryFactory.buildPoint(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0));
			// hAlign 0 is resolved here by comparing series._isPositive() with a test on whether
			// the y axis scale is reversed. Flipping either input switches between the two values
			// chosen below.
			if (hAlign == 0)
			{
				hAlign = (SwapBarHAlign)(
					series._isPositive() == ((series._getCartesianSeriesView()._getCartesianGroupView()._yAxisView()._scaleModel._getReversed() ? 1 : 0) == EmbeddedArrays.GetInt(0))
						? EmbeddedArrays.GetInt(14) : EmbeddedArrays.GetInt(1));
			}
			// Any hAlign that matches neither tested value uses rect.right.
			if ((int)hAlign == EmbeddedArrays.GetInt(2))
			{
				point.x = rect.center.x;
			}
			else if ((int)hAlign == EmbeddedArrays.GetInt(1))
			{
				point.x = rect.left;
			}
			else
			{
				point.x = rect.right;
			}
			// Likewise, any vAlign that matches neither tested value uses rect.top.
			if ((int)vAlign == EmbeddedArrays.GetInt(1))
			{
				point.y = rect.center.y;
			}
			else if ((int)vAlign == EmbeddedArrays.GetInt(2))
			{
				point.y = rect.bottom;
			}
			else
			{
				point.y = rect.top;
			}
			// Of the four direction vectors, only the last, the vertical one, is reversed.
			return new PointAttachmentInfo(point, VectorFactory._buildHorizontalVector(), VectorFactory._buildVerticalVector(), VectorFactory._buildHorizontalVector(), VectorFactory._buildVerticalVector()._reverse());
		}
	}
}
