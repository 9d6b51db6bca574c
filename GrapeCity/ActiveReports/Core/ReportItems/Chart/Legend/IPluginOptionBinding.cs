/*
 * Ties a plugin description to a _withoutOption flag.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPluginOptionBinding
    {
        IPluginInfo _plugin { get; }
        bool _withoutOption { get; }
    }
}
