/*
 * Plugin description with a name, a type string and a numeric priority.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPluginInfo : IInterfaceQueryable
    {
        // property
        string name { get; }
        string type { get; }
        double priority { get; }
    }
}
