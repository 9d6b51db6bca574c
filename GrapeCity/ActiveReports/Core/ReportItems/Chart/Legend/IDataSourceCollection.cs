/*
 * Collection of data sources that can list them, fetch one by query name and add another.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IDataSourceCollection
    {
        List<IDataSource2> _getDataSources();
        IDataSource2 _getDataSource(string queryName);
        void _add(IDataSource2 queryContext);
    }
}
