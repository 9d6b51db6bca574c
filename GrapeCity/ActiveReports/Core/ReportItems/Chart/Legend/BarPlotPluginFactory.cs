/*
 * Hands out one shared bar plugin instance, created lazily on the first call.
 */
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BarPlotPluginFactory
    {
        private static IPluginInfo plugin;

        /// <summary>
        /// A synchronized static method locks on the type, so threads that call at the same time
        /// still create only one instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static IPluginInfo _buildPlotPlugin()
        {
            if (plugin == null)
            {
                plugin = new BarPlotPlugin();
            }
            return plugin;
        }
    }
}
