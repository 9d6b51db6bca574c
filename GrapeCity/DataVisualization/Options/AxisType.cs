/*
 * Chart axis kinds, X or Y; X is the default 0.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.DataVisualization.Options
{
	internal enum AxisType
	{
		X,
		Y
	}
}
