/*
 * Builds plot data from a plot definition of type TDefinition and a data source.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPlotDataBuilder<TDefinition> where TDefinition : IPlotDefinition
    {
        IPlotData _buildPlotData(TDefinition definition, IDataSource2 dataSource);
    }
}
