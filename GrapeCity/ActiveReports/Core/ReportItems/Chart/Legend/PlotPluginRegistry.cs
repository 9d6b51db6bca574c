/*
 * Keeps one shared ColumnPlotPlugin made on first request, and tells whether a plot definition is
 * a SeriesDefinition whose plot option type matches one resource string.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using DataVisualization;
    using ActiveReports.Rdl.ReportItems.Chart.I;

    internal class PlotPluginRegistry {
        private static IPluginInfo instance;
        /// <summary>
        /// Synchronized on the type, so concurrent first calls still create a single instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static IPluginInfo _buildPlotPlugin() {
            if(instance == null)
                instance = new ColumnPlotPlugin();
            return instance;
        }
        /// <summary>
        /// For anything that is not a SeriesDefinition the result comes from comparing an embedded
        /// value with zero.
        /// </summary>
        public static bool _isTextCartesianPlotDefinition(IPlotDefinition plotDefinition) =>
            plotDefinition is SeriesDefinition?
            plotDefinition._plotOption.type == ResourceStrings.LookupString("", 60600): EmbeddedArrays.GetDouble(0)!= 0;
    }
}
