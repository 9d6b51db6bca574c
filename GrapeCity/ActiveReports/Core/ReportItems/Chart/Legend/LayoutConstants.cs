/*
 * Holds a single string constant that names a layout type.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class LayoutConstants
	{
		public const string _layoutType = "Xy";
	}
}
