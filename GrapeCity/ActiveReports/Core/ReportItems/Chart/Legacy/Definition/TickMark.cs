/*
 * Tick mark placement values; Cross is 0, so None is not the default.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum TickMark
	{
		Cross,
		Inside,
		Outside,
		None,
	}
}
