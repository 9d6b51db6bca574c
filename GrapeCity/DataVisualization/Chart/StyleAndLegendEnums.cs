/*
 * Style and legend enums across two namespaces: fill color kinds, font style, orientation and
 * legend kinds here, then font weight, legend position and type, and line cap and join options.
 */
namespace GrapeCity.DataVisualization.Chart {
	internal enum ColorType {
		LinearGradient,
		RadialGradient,
		CssColor,
		Pattern
	}
	internal enum FontStyle {
		Normal,
		Italic,
		Oblique
	}
	internal enum Orientation {
		Horizontal,
		Vertical
	}
	/// <summary>
	/// Each kind is a distinct power of two, so kinds can be combined as bit flags; PlotColor |
	/// PlotSize gives 5.
	/// </summary>
	internal enum _LegendKind {
		PlotColor = 1,
		PlotShape = 2,
		PlotSize = 4,
		OverlayColor = 8,
		BackgroundColor = 16,
		Lightness = 32
	}
}

namespace GrapeCity.DataVisualization.Options {
	internal enum FontWeight {
		Normal,
		Bold,
		Bolder,
		Lighter
	}
	internal enum LegendPosition {
		Left,
		Top,
		Right,
		Bottom,
		None,
		Floating
	}
	internal enum LegendType {
		Color,
		Size,
		Shape,
		Overlay,
		BackgroundColor,
		Lightness
	}
	internal enum LineCap {
		Butt = 0,
		Round = 1,
		Square = 2
	}
	internal enum LineJoin {
		Miter = 0,
		Bevel = 1,
		Round = 2
	}
}
