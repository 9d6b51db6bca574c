/*
 * Small chart enums for label position, bubble pointer side, legend visual kind and symbol layout.
 */
namespace GrapeCity.DataVisualization.Chart {
internal enum LabelPosition {
		NotSet,
		Center,
		Inside,
		Outside
	}
	internal enum BubblePointerType {
		Bottom,
		Top,
		Left,
		Right
	}
	internal enum LegendVisualType {
		Buildin,
		Itemized,
		Linear
	}
	internal enum SymbolLayout {
		Zoom,
		Stretch
	}
}
