/*
 * Data label definition for a plot: it returns the label template, a second template from
 * _cloneOfDataLabelOption, and builds the label container view for a plot view.
 * ILabelContainerView._getDataLabelDefinition links that view back to this definition.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IDataLabelDefinition : IPluginHost, IPluginObjectProvider, IAxisSource, IPlotDefinitionProvider
    {
        //method
        ILabelTemplate _getDataLabelOption();
        ILabelTemplate _cloneOfDataLabelOption();
        ILabelContainerView _buildLabelContainerView(IPlotView container);
    }
}
