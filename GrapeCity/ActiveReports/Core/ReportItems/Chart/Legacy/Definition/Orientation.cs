/*
 * Chart definition orientation values, horizontal or vertical; Horizontal is the default 0.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum Orientation
	{
		Horizontal,
		Vertical,
	}
}
