/*
 * Legend encoding whose definition is a custom ILegendProvider returned by its getter.
 */
using System.Dynamic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ICustomLegendEncoding : ILegendDefinition2, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
    {
        //method
        ILegendProvider _getCustomLegendEncodingDefinition();
    }
}
