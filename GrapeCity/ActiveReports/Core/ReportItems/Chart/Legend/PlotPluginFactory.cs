/*
 * Hands out one shared PlotPlugin, created on first request, and tells whether a plot definition
 * is a SeriesDefinition whose plot option type is "hloc".
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotPluginFactory
    {
        private static IPluginInfo plugin;
        /// <summary>
        /// Synchronized on a static method locks on the type, so concurrent first calls create only
        /// one plugin.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static IPluginInfo _buildPlotPlugin()
        {
            if (plugin == null)
            {
                plugin = new PlotPlugin();
            }
            return plugin;
        }
        public static bool _isHlocPlotDefinition(IPlotDefinition definition)
        {
            if (definition is SeriesDefinition)
            {
                return definition._plotOption.type == "hloc";
            }
            return false;
        }
    }
}
