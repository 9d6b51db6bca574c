/*
 * Mutable pair of a layout field and the plot configurations assigned to it, filled in place while
 * the layout definition list builder groups configurations.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class LayoutGroup
	{
		private ITypedField layout;

		private List<PlotConfig3> layoutItems;

		public LayoutGroup(ITypedField layout, List<PlotConfig3> layoutItems)
		{
			this.Layout = layout;
			this.LayoutItems = layoutItems;
		}

		public ITypedField Layout
		{
			get
			{
				return this.layout;
			}
			set
			{
				this.layout = value;
			}
		}

		public List<PlotConfig3> LayoutItems
		{
			get
			{
				return this.layoutItems;
			}
			private set
			{
				this.layoutItems = value;
			}
		}
	}
}
