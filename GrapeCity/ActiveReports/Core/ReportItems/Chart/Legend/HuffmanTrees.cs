/*
 * Pairs the literal/length and distance trees that BuildTrees makes from two code tables.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal sealed class HuffmanTrees
	{
		internal HuffmanNode Literals;
		internal HuffmanNode Distances;
	}
}
