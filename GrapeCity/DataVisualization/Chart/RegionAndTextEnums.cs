/*
 * Enums for region shapes including intersections and unions, text writing direction, and label
 * placement outcomes.
 */
namespace GrapeCity.DataVisualization.Chart {
internal enum RegionType {
		RectangleRegion,
		PathRegion,
		EllipseRegion,
		PolygonRegion,
		IntersectionRegion,
		UnionRegion
	}
	internal enum TextWritingMode {
		Horizontal,
		Vertical
	}
	internal enum PositionLabelResultCode {
		Success,
		NoSpace,
		Overlap
	}
}
