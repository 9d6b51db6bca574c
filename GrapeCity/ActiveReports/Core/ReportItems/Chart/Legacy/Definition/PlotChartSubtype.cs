/*
 * Plot arrangement values: plain, clustered or stacked; Plain is 0.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum PlotChartSubtype
	{
		Plain,
		Clustered,
		Stacked,
	}
}
