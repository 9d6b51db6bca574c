/*
 * Holds one group of legend items that share a plot definition while SortPlugin.GroupItemsByPlot
 * gathers them. Each group is later spliced back into the ungrouped item list as a block.
 */
#pragma warning disable 108
#pragma warning disable 114
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.Core.Rdl;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PlotGroup3
	{
		private IPlotDefinition plotDefinition;
		/// <summary>
		/// The number of ungrouped items collected before this group's first item appeared, which
		/// is where the group's block is inserted before the offset for earlier groups is added.
		/// </summary>
		private int startIndex;
		/// <summary>
		/// Kept by reference: SortPlugin appends to this list and reverses it in place, so the list
		/// the caller passed in changes too.
		/// </summary>
		private System.Collections.Generic.List<ILegendItemView> items;
		public PlotGroup3(IPlotDefinition plotDefinition, int startIndex, System.Collections.Generic.List<ILegendItemView> items)
		{
			PlotDefinition = plotDefinition;
			StartIndex = startIndex;
			Items = items;
		}
		public IPlotDefinition PlotDefinition
		{
			get
			{
				return plotDefinition;
			}
			private set
			{
				plotDefinition = value;
			}
		}
		public int StartIndex
		{
			get
			{
				return startIndex;
			}
			private set
			{
				startIndex = value;
			}
		}
		public System.Collections.Generic.List<ILegendItemView> Items
		{
			get
			{
				return items;
			}
			private set
			{
				items = value;
			}
		}
	}
}
#pragma warning restore 108
#pragma warning restore 114
