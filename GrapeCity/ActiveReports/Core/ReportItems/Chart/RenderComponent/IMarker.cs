namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
	using GrapeCity.ActiveReports.Extensibility.Rendering.Components;

	/// <summary>
	/// Interface for markers
	/// </summary>
	public interface IMarker
	{
		/// <summary>
		/// The opacity of marker
		/// </summary>
		double Opacity { get; }

		/// <summary>
		/// Border opacity.
		/// </summary>
		double BorderOpacity { get; }

		/// <summary>
		/// Shape of the marker
		/// </summary>
		MarkerShape Shape { get; }

		/// <summary>
		/// Size of the marker
		/// </summary>
		int Size { get; }

		/// <summary>
		/// Visibility of the marker
		/// </summary>
		bool Visible { get; }

		/// <summary>
		/// Style of the marker
		/// </summary>
		IStyle Style { get; }
	}
}
