/*
 * Transforms a data source collection given a transform, a date parser and a plugin registry that
 * defaults to null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IViewTransformer : IInterfaceQueryable
    {
        void transform(IDataSourceCollection dataset, ITransform dimension, IDateParser options, PluginRegistry pluginManager = null);
    }
}
