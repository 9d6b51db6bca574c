/*
 * Overlay drawing layers and date units from millisecond to year.
 */
namespace GrapeCity.DataVisualization.Options {
	internal enum OverlayDisplay
	{
		Front,
		Back,
		FrontOfPlot,
		BackOfPlot
	}
	internal enum DateMode
	{
		MilliSecond,
		Second,
		Minute,
		Hour,
		Day,
		Week,
		Month,
		Year,
	}
}
