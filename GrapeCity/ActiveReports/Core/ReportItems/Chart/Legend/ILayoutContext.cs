/*
 * Context for laying out an axis: the axis option, the plugin registry, the orientation and
 * default title and label paddings.
 */
using System.Drawing.Imaging;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILayoutContext : IInterfaceQueryable
    {
        IAxis2 _option { get; }
        PluginRegistry _pluginCollection { get; }
        Orientation _orientation { get; }
        double _getDefaultTitlePadding();
        double _getDefaultLabelPadding();

    }
}
