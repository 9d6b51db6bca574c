/*
 * Exposes one shared, stateless builder that creates a CartesianSystemView for a given plot area
 * view and coordinate system definition.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CartesianSystemViewBuilder : ICoordinateSystemViewBuilder
	{
		public static readonly CartesianSystemViewBuilder _viewBuilder = new CartesianSystemViewBuilder();

		public ICoordinateSystemView _buildCoordinateSystemView(IPlotAreaView a, ICoordinateSystemDefinition b)
		{
			return new CartesianSystemView<IPlotAreaView>(a, b);
		}
	}
}
