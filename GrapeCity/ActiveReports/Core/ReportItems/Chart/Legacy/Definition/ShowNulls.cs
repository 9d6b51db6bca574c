/*
 * Null point handling values: connected, gaps or zeros; Connected is 0.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum ShowNulls
	{
		Connected,
		Gaps,
		Zeros,
	}
}
