/*
 * Element kinds for chart parts and annotation shapes. Each ElementType subpart is its parent's
 * number plus a multiple of 256, so value modulo 256 gives the parent and value divided by 256
 * gives the subpart index, as AxisTitle, 9 + 512 = 521, shows.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.DataVisualization.Options {
using GrapeCity.DataVisualization.Chart.Options;
internal enum ElementType
{
		Control = 0,
		Header = 1,
		Footter = 2,
		PlotArea = 3,
		Legend = 4,
		/// <summary>
		/// Legend*64 + 4 is 4*64 + 4 = 260, the same as Legend + 256, so it still fits the
		/// parent-plus-256 pattern.
		/// </summary>
		LegendItem = Legend*64 + 4,
		LegendTitle = Legend + 2*256,
		LegendItemSymbol = Legend + 3*256,
		LegendItemLabel = Legend + 4*256,
		PlotsPane = 5,
		Plot = 6,
		DataPoint = 7,
		DataPointLabel = DataPoint + 256,
		Series = 8,
		Axis = 9,
		AxisLabel = Axis + 256,
		AxisTitle = Axis + 2*256,
		AxisUnitLabel = Axis + 3*256,
		GridLine = 10,
		/// <summary>
		/// Jumps from GridLine at 10 to 16, leaving 11 through 15 unassigned.
		/// </summary>
		Trellis = 16,
		TrellisRowHeader = Trellis + 256,
		TrellisColumnHeader = Trellis + 2*256,
		TrellisRow = Trellis + 3*256,
		TrellisColumn = Trellis + 4*256,
		TrellisCell = Trellis + 5*256,
		TrellisCorner = Trellis + 6*256,
		OverlayItem = 17,
		TextOverlayItem = OverlayItem + 256,
		RectangleOverlayItem = OverlayItem + 2*256,
		EllipseOverlayItem = OverlayItem + 3*256,
		ImageOverlayItem = OverlayItem + 4*256,
		LineOverlayItem = OverlayItem + 5*256,
		NeedleOverlayItem = OverlayItem + 6*256,
		TrendLineOverlayItem = OverlayItem + 7*256,
		ReferenceLineOverlayItem = OverlayItem + 8*256,
		ErrorBarOverlayItem = OverlayItem + 9*256,
		Overlay = 18,
		Node = 19,
		Flow = 20,
		DataScaleBar = 21,
		DataScaleThumbHandler = DataScaleBar + 256,
		DataScaleScaleHandler = DataScaleBar + 2*256,
	}
	internal enum AnnotationType
	{
		Rectangle,
		Ellipse,
		Line,
		Image,
		Text,
		Polygon,
		Path,
	}
}
