/*
 * Binary code-tree node: a leaf holds Symbol, and an inner node has Left for bit 0 and Right for
 * bit 1.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal sealed class HuffmanNode
	{
		internal bool IsLeaf;
		internal ushort Symbol;
		internal HuffmanNode Left;
		internal HuffmanNode Right;
	}
}
