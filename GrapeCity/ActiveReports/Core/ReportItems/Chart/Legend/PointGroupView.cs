/*
 * Supplies a cartesian group view whose series are each drawn as a LineSeriesView tied back to
 * this group; the series index is not used.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PointGroupView<T0, T1>: CartesianSeriesViewBase<T0, T1> where T0 : SeriesDefinition where T1 : CartesianPlotView3, IDefinitionProvider<T0>
	{
		public PointGroupView (T1 a, CartesianGroupData b): base (a, b)
		{
		}

		protected override ICartesianSeriesView CreateSeriesView (SeriesData a, int b)
		{
			return new LineSeriesView<T0, PointGroupView<T0, T1>> (this, a);
		}
	}
}
