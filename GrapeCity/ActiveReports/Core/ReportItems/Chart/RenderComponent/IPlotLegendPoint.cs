using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	/// <summary>
	/// Legend's point object
	/// </summary>
	public interface IPlotLegendPoint
	{
		/// <summary>
		/// Action to be performed when user clicks on chart.
		/// </summary>
		IAction Action { get; }

		/// <summary>
		/// A respective point value
		/// </summary>
		object Value { get; }
	}
}
