using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	/// <summary>
	/// Interface for plot configuration
	/// </summary>
	public interface IPlotConfig
	{
		/// <summary>
		/// Overlapping labels on charts. Auto - tick labels are shown. If there is no space to show labels, they are hidden, Show - all tick labels are shown, Hide - tick labels are hidden, Reposition – labels will be positioned to fit in the visible plot width.
		/// </summary>
		OverlappingLabels OverlappingLabels { get; }

		/// <summary>
		/// Whether to show a line at the base of the bars
		/// </summary>
		bool BarLines { get; }

		/// <summary>
		/// Specifies how bars are rendered in a group.
		/// </summary>
		IBarSettings Bar { get; }

		/// <summary>
		/// Clipping mode for plot
		/// </summary>
		ClippingMode ClippingMode { get; }

		/// <summary>
		/// The offset of the value axis from where it crosses the plot band to where it meets the cross plot band
		/// </summary>
		double Offset { get; }

		/// <summary>
		/// Point's enclosing is different
		/// </summary>
		ShowNulls ShowNulls { get; }

		/// <summary>
		/// How to arrange the data series
		/// </summary>
		Arrangement SeriesArrangement { get; }

		/// <summary>
		/// The plot's mode whether it uses the cartesian, radial or polygonal coordinate system
		/// </summary>
		AxisMode AxisMode { get; }

		/// <summary>
		/// The angle where the category axis should start
		/// </summary>
		int StartAngle { get; }

		/// <summary>
		/// The angle where the category axis should stop
		/// </summary>
		int Sweep { get; }

		/// <summary>
		/// The size of the hole in the inner circle
		/// </summary>
		double InnerRadius { get; }

		/// <summary>
		/// Dimensions of the chart are swapped. Useful if the chart only has one category.
		/// </summary>
		bool SwapAxes { get; }

		/// <summary>
		/// Line aspect options:Default, Spline, Step right/left etc.
		/// </summary>
		LineAspect LineAspect { get; }

		/// <summary>
		/// Collection of the plot overlays
		/// </summary>
		IItemCollection<IOverlay> Overlays { get; }

		/// <summary>
		/// Style of the bar line
		/// </summary>
		IStyle BarLineStyle { get; }

		/// <summary>
		/// Collection of the pointer
		/// </summary>
		IItemCollection<IPointer> Pointers { get; }

		/// <summary>
		/// Collection of the custom label
		/// </summary>
		IItemCollection<ICustomLabel> CustomLabels { get; }
	}
}
