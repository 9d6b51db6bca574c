/*
 * Placement sides ordered Bottom, Left, Right, Top, so Bottom is 0.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum Position
	{
		Bottom,
		Left,
		Right,
		Top,
	}
}
