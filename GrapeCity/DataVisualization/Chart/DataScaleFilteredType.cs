/*
 * Three data scale filter states: filtered in, filtered out, or empty.
 */
namespace GrapeCity.DataVisualization.Chart {
	internal enum _DataScaleFilteredType {
		FilterIn,
		FilterOut,
		Empty
	}
}
