using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	/// <summary>
	/// Pointer
	/// </summary>
	public interface IPointer
	{
		/// <summary>
		/// Pointer Style
		/// </summary>
		IStyle Style { get; }

		/// <summary>
		/// Pointer NeedleWidth
		/// </summary>
		Length NeedleWidth { get; }

		/// <summary>
		/// Pointer PinWidth
		/// </summary>
		Length NeedlePinWidth { get; }

		/// <summary>
		/// LinearPointer Value
		/// </summary>
		object End { get; }
	}
}
