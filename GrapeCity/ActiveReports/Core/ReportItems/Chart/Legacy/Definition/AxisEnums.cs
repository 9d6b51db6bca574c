/*
 * Enumerations for axis labels, clipping, position, kind, mode, date unit and line shape.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum AxisOverlappingLabels
	{
		Auto,
		Show
	}

    internal enum ClippingMode
    {
        Clip,
        Fit,
        None
    }

    internal enum AxisPosition
    {
        Far,
        Near,
        None
    }

    internal enum AxisType
    {
        X,
        Y
    }

    internal enum AxisMode
    {
        Radial = 0,
        Cartesian = 1,
        Polygonal = 2
    }

    /// <summary>
    /// After Default the units grow in size, so a larger value means a coarser unit.
    /// </summary>
    internal enum AxisDateMode
    {
        Default,
        Millisecond,
        Second,
        Minute,
        Hour,
        Day,
        Week,
        Month,
        Year
    }

    /// <summary>
    /// Values are explicit: Spline is 1 though listed last, so moving lines changes nothing, but
    /// editing the numbers does.
    /// </summary>
    internal enum LineAspect
    {
        Default = 0,
        StepCenter = 2,
        StepLeft = 3,
        StepRight = 4,
        Spline = 1
    }
}
