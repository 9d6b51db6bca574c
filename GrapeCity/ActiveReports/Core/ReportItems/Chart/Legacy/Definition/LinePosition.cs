/*
 * Chart definition choice between automatic and centered line placement; Auto is 0.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum LinePosition
	{
		Auto,
		Center,
	}
}
