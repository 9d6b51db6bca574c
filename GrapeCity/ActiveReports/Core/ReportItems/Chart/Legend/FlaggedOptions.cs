/*
 * Legend symbol view builder passing two flags, defaulting to false and true.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class FlaggedOptions : LegendSymbolViewBuilder2
	{
		public FlaggedOptions(bool firstFlag = false, bool secondFlag = true)
			: base(firstFlag, secondFlag)
		{
		}
	}
}
