/*
 * Vertical alignment values ordered bottom, middle, top; Bottom is 0.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum VAlign
	{
		Bottom,
		Middle,
		Top,
	}
}
