/*
 * Path drawing commands: move, line, curve, quadratic curve, arc and close.
 */
namespace GrapeCity.DataVisualization.Chart{
	using GrapeCity.DataVisualization.Chart.Boxs;
	internal enum PathCommandType {
		MoveTo,
		LineTo,
		CurveTo,
		QuadraticCurveTo,
		Arc,
		Close
	}
}
