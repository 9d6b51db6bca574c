/*
 * Pairs one plot config with its axis options; GroupPlotsByOption appends to the axis list after
 * construction.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System.Collections.Generic;

	internal class PlotGroup : IPlotLayoutInfo
	{
		public PlotGroup(PlotConfig3 plotOption, List<IAxis2> axisOptions)
		{
			_plotOption = plotOption;
			_axisOptions = axisOptions;
		}

		public PlotConfig3 _plotOption { get; private set; }

		public List<IAxis2> _axisOptions { get; private set; }
	}
}
