/*
 * Definition of one plot area: it holds its plot options, visits each plot definition through a
 * callback, looks up data schemas by name and creates its view inside a layout root view.
 * ILayoutDefinitionBuilder produces one, and the IPlotAreaView it creates returns it through
 * _getDefinition.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPlotAreaDefinition : IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, IValueColorProviderHost, ISymbolDefinitionHost
    {

        List<PlotConfig3> _plotOptions { get; }

        //method
        void _traversePlotDefinition(PluginAction<IPlotDefinition> callback);
        IDataSchema _findDataSchema(string name);
        IPlotAreaView _createView(ILayoutRootView diagram);
    }
}
