/*
 * Chart definition modes for overlapping labels; Auto is the default 0.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum OverlappingLabels
	{
		Auto,
		Show,
		Hide,
		Reposition,
	}
}
