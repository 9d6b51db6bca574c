using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	/// <summary>
	/// Interface for axis layout properties
	/// </summary>
	public interface ILabelLayoutAxis : IAxis
	{
		/// <summary>
		/// Way to layout a horizontal axis labels
		/// </summary>
		LabelLayoutMode LabelLayout { get; }
	}
}
