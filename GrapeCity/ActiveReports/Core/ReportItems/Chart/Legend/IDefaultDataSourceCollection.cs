/*
 * Data source collection that can also return a default data source.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IDefaultDataSourceCollection : IDataSourceCollection
    {
        IDataSource2 _getDefaultDataSource();
    }
}
