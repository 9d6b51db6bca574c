/*
 * Builds a data label definition from a plot definition, its DataLabelModel and a plugin setting.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IDataLabelDefinitionBuilder : IInterfaceQueryable
    {
        IDataLabelDefinition _buildDataLabelDefinition(IPlotDefinition model, DataLabelModel option, IPlugin setting);
    }
}
