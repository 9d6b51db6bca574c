/*
 * Selects whether text encoding applies to a label or a tooltip.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum TextEncodingTarget
	{
		Label,
		ToolTip,
	}
}
