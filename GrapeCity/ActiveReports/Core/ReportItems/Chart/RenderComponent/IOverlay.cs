namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	using Definition;
	using Extensibility.Rendering.Components;

	/// <summary>
	/// Interface for plot overlays like reference lines, trendlines etc.
	/// </summary>
	public interface IOverlay
	{
		/// <summary>
		/// The type of the overlay.
		/// </summary>
		OverlayType Type { get; }

		/// <summary>
		/// The aggregate property specifies the aggregate of the field defined in the fields property.
		/// </summary>
		ReferenceLineAggregateType AggregateType { get; }

		/// <summary>
		/// BackPlot hides the overlay behind the plotted data; FrontPlot puts the overlay on top of the chart; BackChart puts the overlay behind the chart.
		/// </summary>
		DisplayType Display { get; }

		/// <summary>
		/// Reference band/Reference Line/Trendline style
		/// </summary>
		IStyle Style { get; }

		/// <summary>
		/// Data field on which to base a reference band/reference line/trendline.
		/// </summary>
		string Field { get; }

		/// <summary>
		/// Detail level of the overlay – individual category group or total
		/// </summary>
		DetailLevel DetailLevel { get; }

		/// <summary>
		/// Overlay value
		/// </summary>
		object Value { get; }
		/// <summary>
		/// Text for this overlay in the legend.
		/// </summary>
		string LegendLabel { get; }
		/// <summary>
		/// Axis the overlay is measured against.
		/// </summary>
		AxisType Axis { get; }
		/// <summary>
		/// Start and End bound the overlay along its axis.
		/// </summary>
		double Start { get; }
		double End { get; }
		/// <summary>
		/// Order, Period and the forecast periods are whole-number counts; which ones apply depends
		/// on the overlay type.
		/// </summary>
		int Order { get; }
		int Period { get; }
		int ForwardForecastPeriod { get; }
		int BackwardForecastPeriod { get; }
		/// <summary>
		/// Intercept is nullable, so null means none is set.
		/// </summary>
		double? Intercept { get; }
	}
}
