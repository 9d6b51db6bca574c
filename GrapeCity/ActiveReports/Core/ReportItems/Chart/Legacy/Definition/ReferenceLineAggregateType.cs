/*
 * Aggregates a reference line can use; Sum is the default 0.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum ReferenceLineAggregateType
	{
		Sum,
		Count,
		Average,
		Max,
		Min,
		Median,
		Percentile,
	}
}
