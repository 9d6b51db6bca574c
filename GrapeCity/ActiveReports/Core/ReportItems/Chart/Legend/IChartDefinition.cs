/*
 * Root definition of a chart: it holds the chart config and the list of PlotConfig3 plot options,
 * exposes a waitable loader for resources, looks up data schemas by name and creates the
 * IChartView. IChartDefinitionBuilder produces it, ChartViewFactory turns one into a view, and
 * IChartView._getDefinition hands it back.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IChartDefinition : IPluginHost, IPluginObjectProvider, IPaletteColorProviderHost, IValueColorProviderHost, ISymbolDefinitionHost
    {
        IChartConfig _dvConfigOption { get; }
        List<PlotConfig3> _plotOptions { get; }

        IWaitableLoader _asyncResourcePool { get; }
        IDataSchema _findDataSchema(string name);

        IChartView _createView();
    }
}
