/*
 * Symbol shapes for plotted points, with Auto as the default 0.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum SymbolShape
	{
		Auto,
		Dot,
		Box,
		Diamond,
		Triangle,
		X,
		Dash,
		Plus,
	}
}
