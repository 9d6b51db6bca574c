/*
 * Value scale kinds: linear, logarithmic, ordinal or percentage; Linear is 0.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum ValueScaleType
	{
		Linear,
		Logarithmic,
		Ordinal,
		Percentage,
	}
}
