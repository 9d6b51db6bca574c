using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	/// <summary>
	/// Interface for a custom label object
	/// </summary>
	public interface ICustomLabel
	{
		/// <summary>
		/// Label style
		/// </summary>
		IStyle Style { get; }

		/// <summary>
		/// The text of the custom label.
		/// </summary>
		string Text { get; }

		/// <summary>
		/// The horizontal offset value of the custom label.
		/// </summary>
		Length OffsetX { get; }

		/// <summary>
		/// The vertical offset value of the custom label.
		/// </summary>
		Length OffsetY { get; }
	}
}
