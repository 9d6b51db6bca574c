/*
 * A concrete chart layout over an ILayoutDefinition; it adds only data schema lookup, which it
 * forwards to the base's layout, while all layout building is inherited.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System.Collections.Generic;

	internal class DefaultChartLayout : ChartLayoutBase<ILayoutDefinition>
	{
		public DefaultChartLayout(ILayoutDefinition definition, List<PlotConfig3> plotOptions, List<IAxis2> axisOptions, PlotViewFactory2<ICoordinateLayoutDefinition> factory)
			: base(definition, plotOptions, axisOptions, factory)
		{
		}

		public override IDataSchema _findDataSchema(string name)
		{
			return layout._findDataSchema(name);
		}
	}
}
