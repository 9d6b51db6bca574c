/*
 * Data label options: angle relative to the Y axis, label shape, placement along the axis, and
 * when connecting lines are drawn.
 */
namespace GrapeCity.DataVisualization.Options {
	internal enum DataLabelAngleType
	{
		ParallelToY,
		PerpendicularToY,
		Horizontal,
	}

	internal enum DataLabelShapeType
	{
		Bubble,
		Balloon,
	}

	internal enum DataLabelAxisPlacement
	{
		Near,
		Center,
		Far
	}

	internal enum ConnectingLineType
	{
		Always,
		Auto
	}
}
