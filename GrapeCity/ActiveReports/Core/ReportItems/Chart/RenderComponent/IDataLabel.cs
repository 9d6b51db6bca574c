namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
	using GrapeCity.ActiveReports.Extensibility.Rendering.Components;

	/// <summary>
	/// Interface for a data label object
	/// </summary>
	public interface IDataLabel
	{
		/// <summary>
		/// Connecting lines style for pie charts
		/// </summary>
		IStyle ConnectingLine { get; }

		/// <summary>
		/// Line position on pie charts. Center - line to the center of arc, Auto – from start of arc
		/// </summary>
		LinePosition LinePosition { get; }

		/// <summary>
		/// How far labels should be placed from the tick
		/// </summary>
		double Offset { get; }

		/// <summary>
		/// On which part to place the data label
		/// </summary>
		TextPosition TextPosition { get; }

		/// <summary>
		/// Value for this label
		/// </summary>
		/// <value>DateTime, TimeSpan, int32 or double</value>
		object Value { get; }

		/// <summary>
		/// Data label style
		/// </summary>
		IStyle Style { get; }
	}
}
