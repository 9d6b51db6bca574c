/*
 * Builds a PolarCoordinateSystemView from a plot area and a definition, typed over IPlotAreaView;
 * one shared static instance serves every caller.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PolarViewBuilder : ICoordinateSystemViewBuilder
    {
        public ICoordinateSystemView _buildCoordinateSystemView(IPlotAreaView plotArea, ICoordinateSystemDefinition definition)
        {
            return new PolarCoordinateSystemView<IPlotAreaView>(plotArea, definition);
        }

        public static readonly PolarViewBuilder _viewBuilder = new PolarViewBuilder();
    }
}
