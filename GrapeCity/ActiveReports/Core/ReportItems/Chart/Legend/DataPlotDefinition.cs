/*
 * Creates the view for a generic cartesian plot definition. Cartesian plot data gets a
 * StackedSeries bound to the host and this definition, and any other data yields null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal partial class DataPlotDefinition<T> : CartesianPlotBase<T> where T : IPlotAreaDefinition
	{
		#region PlotDefinition Members

		protected override IPlotView CreateViewCore(ICoordinateSystemHostView hostView, IPlotData plotData)
		{
			if (plotData is CartesianPlotDataModel)
			{
				return new StackedSeries<ICoordinateSystemHostView, DataPlotDefinition<T>>(hostView, this, (CartesianPlotDataModel)plotData);
			}

			return null;
		}

		#endregion
	}
}
