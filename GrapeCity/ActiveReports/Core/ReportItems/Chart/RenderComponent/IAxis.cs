using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.PageReportModel;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	/// <summary>
	/// Interface for axis properties
	/// </summary>
	public interface IAxis
	{
		/// <summary>
		/// Display an line indicating the axis. True if draws the axis line; otherwise false 
		/// </summary>
		bool AxisLine { get; }

		/// <summary>
		/// Number format of the major/minor ticks and labels
		/// </summary>
		string Format { get; }

		/// <summary>
		/// The label's angle
		/// </summary>
		int LabelAngle { get; }

		/// <summary>
		/// Style of the labels
		/// </summary>
		IStyle LabelStyle { get; }

		/// <summary>
		/// Display labels on the axis
		/// </summary>
		bool Labels { get; }

		/// <summary>
		/// Display line styles
		/// </summary>
		IStyle LineStyle { get; }

		/// <summary>
		/// Logarithm Base for the logarithmic axis
		/// </summary>
		double LogBase { get; }

		/// <summary>
		/// Display major grid lines corresponding to major ticks
		/// </summary>
		bool MajorGrid { get; }

		/// <summary>
		/// Style of major grid lines
		/// </summary>
		IStyle MajorGridStyle { get; }

		/// <summary>
		/// Length of major tick marks
		/// </summary>
		GrapeCity.ActiveReports.PageReportModel.Length MajorTickSize { get; }

		/// <summary>
		/// Style of major ticks
		/// </summary>
		IStyle MajorTickStyle { get; }

		/// <summary>
		/// Style of major tick marks
		/// </summary>
		Core.ReportItems.Chart.Definition.TickMark MajorTicks { get; }

		/// <summary>
		/// Interval between major ticks
		/// </summary>
		/// <value>DateTime, TimeSpan, int32 or double</value>
		object MajorUnit { get; }

		/// <summary>
		/// Calculated max value of the axis
		/// </summary>
		/// <value>DateTime, TimeSpan, int32 or double</value>
		object Max { get; }

		/// <summary>
		/// Calculated min value of the axis
		/// </summary>
		/// <value>DateTime, TimeSpan, int32 or double</value>
		object Min { get; }

		/// <summary>
		/// Display minor grid lines corresponding to minor ticks
		/// </summary>
		bool MinorGrid { get; }

		/// <summary>
		/// Style of minor grid lines
		/// </summary>
		IStyle MinorGridStyle { get; }

		/// <summary>
		/// Length of minor tick marks
		/// </summary>
		GrapeCity.ActiveReports.PageReportModel.Length MinorTickSize { get; }

		/// <summary>
		/// Style of minor ticks
		/// </summary>
		IStyle MinorTickStyle { get; }

		/// <summary>
		/// Style of minor tick marks
		/// </summary>
		Core.ReportItems.Chart.Definition.TickMark MinorTicks { get; }

		/// <summary>
		/// Interval between minor ticks
		/// </summary>
		/// <value>DateTime, TimeSpan, int32 or double</value>
		object MinorUnit { get; }

		/// <summary>
		/// The value at which the cartesian axis crosses the perpendicular axis
		/// </summary>
		/// <value>DateTime, TimeSpan, int32 or double</value>
		object Origin { get; }

		/// <summary>
		/// Overlapping labels mode on this axis
		/// </summary>
		Core.ReportItems.Chart.Definition.AxisOverlappingLabels OverlappingLabels { get; }

		/// <summary>
		/// The plots which are placed on this axes
		/// </summary>
		IEnumerable<string> Plots { get; }

		/// <summary>
		/// Position on which the axis is placed
		/// </summary>
		Core.ReportItems.Chart.Definition.AxisPosition Position { get; }

		/// <summary>
		/// Reverses the direction of this axis
		/// </summary>
		bool Reversed { get; }

		/// <summary>
		/// Axis scale, linear or logarithmic
		/// </summary>
		Core.ReportItems.Chart.Definition.ValueScaleType Scale { get; }

		/// <summary>
		/// Title of the axis
		/// </summary>
		string Title { get; }

		/// <summary>
		/// The style of the label and the line below the label
		/// </summary>
		IStyle TitleStyle { get; }

		/// <summary>
		/// Category or value
		/// </summary>
		Core.ReportItems.Chart.Definition.AxisType Type { get; }

		/// <summary>
		/// Width of axis
		/// </summary>
		double? Width { get; }

		/// <summary>
		/// Maximum width of axis
		/// </summary>
		double? MaxWidth { get; }

		/// <summary>
		/// Height of axis
		/// </summary>
		double? Height { get; }

		/// <summary>
		/// Maximum height of axis
		/// </summary>
		double? MaxHeight { get; }
		
		/// <summary>
		/// Date mode used by this axis when its values are dates.
		/// </summary>
		AxisDateMode DateMode { get; }
		/// <summary>
		/// Number of rows the axis labels are laid out in.
		/// </summary>
		int LabelRowCount { get; }
	}
}
