/*
 * Builds a cartesian series view whose series views are point-label series views.
 */
#pragma warning disable 109, 1591

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	class PointLabelFactory<T0, T1> : CartesianSeriesViewBase<T0, T1> where T0 : SeriesDefinition where T1 : CartesianPlotView3, IDefinitionProvider<T0>
	{
		public PointLabelFactory(T1 plotView, CartesianGroupData groupData) : base(plotView, groupData)
		{
		}

		/// <summary>
		/// The index is not used: every series gets a PointLabelSeriesView that wraps this factory
		/// and that series' data.
		/// </summary>
		protected override ICartesianSeriesView CreateSeriesView(SeriesData seriesData, int index)
		{
			return new PointLabelSeriesView<T0, PointLabelFactory<T0, T1>>(this, seriesData);
		}
	}
}
