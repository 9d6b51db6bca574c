/*
 * Text placement values: auto, center, inside or outside; Auto is 0.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum TextPosition
	{
		Auto,
		Center,
		Inside,
		Outside,
	}
}
