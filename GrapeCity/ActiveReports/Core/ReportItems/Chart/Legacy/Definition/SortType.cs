/*
 * Sort direction values; None is 0, so unsorted is the default.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum SortType
	{
		None,
		Ascending,
		Descending,
	}
}
