/*
 * Layout-level definition that holds plot options and axis options, visits each plot area
 * definition through a plugin action callback, and looks up data schemas by name.
 * ILayoutDefinitionBuilder takes one, together with a typed setting and option lists, and produces
 * an IPlotAreaDefinition from it.
 */
using GrapeCity.DataVisualization.Chart;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILayoutDefinition : IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, IValueColorProviderHost, ISymbolDefinitionHost
    {
        List<PlotConfig3> _plotOptions { get; }
        List<IAxis2> _axisOptions { get; }

        //method
        void _traverseLayoutDefinition(PluginAction<IPlotAreaDefinition> callback);

        IDataSchema _findDataSchema(string name);
    }
}
