namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
	using GrapeCity.ActiveReports.Extensibility.Rendering.Components;

	/// <summary>
	/// Interface for chart header/footer item
	/// </summary>
	public interface IHeaderFooter
	{
		/// <summary>
		/// Title of the header/footer
		/// </summary>
		string Title { get; }

		/// <summary>
		/// Height of the header/footer
		/// </summary>
		double? Height { get; }

		/// <summary>
		/// Horizontal alignment of header/footer
		/// </summary>
		HAlign HAlign { get; }

		/// <summary>
		/// Vertical alignment of header/footer
		/// </summary>
		VAlign VAlign { get; }

		/// <summary>
		/// Header/footer style
		/// </summary>
		IStyle Style { get; }
	}
}
