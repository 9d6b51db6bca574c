/*
 * Hands out one shared candlestick plugin and classifies plot definitions as candlestick or not.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CandlestickPluginFactory
    {
        private static GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPluginInfo plugin;
        /// <summary>
        /// Synchronized makes this static method lock on the type. Concurrent first calls therefore
        /// still create a single CandlestickPlotPlugin, which every later call returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPluginInfo _buildPlotPlugin()
        {
            if (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.CandlestickPluginFactory.plugin == null)
            {
                GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.CandlestickPluginFactory.plugin = new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.CandlestickPlotPlugin();
            }
            return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.CandlestickPluginFactory.plugin;
        }
        /// <summary>
        /// Series definitions are judged by comparing their plot option type with a looked-up
        /// string. Any other definition gets the fixed flag built from slot 0 of EmbeddedArrays.
        /// </summary>
        public static bool _isCandlestickPlotDefinition(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPlotDefinition definition)
        {
            if (definition is GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.SeriesDefinition)
            {
                return definition._plotOption.type == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 63700);
            }
            return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EmbeddedArrays.GetInt(0) != 0;
        }
    }
}
