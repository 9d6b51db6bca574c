namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
	using GrapeCity.ActiveReports.Extensibility.Rendering.Components;

	/// <summary>
	/// Interface for a plot data point object
	/// </summary>
	public interface IPlotDataPoint
	{
		/// <summary>
		/// Data element output of the data point
		/// </summary>
		DataElementOutput DataElementOutput { get; }

		/// <summary>
		/// Name of the data element
		/// </summary>
		string DataElementName { get; }

		/// <summary>
		/// Data values
		/// </summary>
		object[] DataValues { get; }

		/// <summary>
		/// Action to be performed when user clicks on chart.
		/// </summary>
		IAction Action { get; }

		/// <summary>
		/// Tooltip object
		/// </summary>
		IDataToolTip ToolTip { get; }

		/// <summary>
		/// Style of the data point
		/// </summary>
		IStyle Style { get; }

		/// <summary>
		/// Marker object
		/// </summary>
		IMarker Marker { get; }

		/// <summary>
		/// Data label object
		/// </summary>
		IDataLabel DataLabel { get; }

		/// <summary>
		/// Opacity of the plotted symbol.
		/// </summary>
		double Opacity { get; }

		/// <summary>
		/// Series definition this point belongs to.
		/// </summary>
		Core.ReportItems.Chart.Definition.DataSeries DataSeriesDefinition { get; }
		/// <summary>
		/// Category and series group details locate the point within the chart grid.
		/// </summary>
		GroupInfo CategoryGroupInfo { get; }
		GroupInfo SeriesGroupInfo { get; }
	}
}
