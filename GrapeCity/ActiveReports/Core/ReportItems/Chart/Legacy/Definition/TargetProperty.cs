/*
 * Properties a setting can target, numbered 0 to 9 in order; the explicit 9 on TooltipTemplate
 * equals its implicit position.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum TargetProperty
	{
		BackgroundColor,
		LineColor,
		LineStyle,
		LineWidth,
		SymbolBackgroundColor,
		SymbolLineColor,
		SymbolLineStyle,
		SymbolLineWidth,
		LabelTemplate,
		TooltipTemplate = 9
	}
}
