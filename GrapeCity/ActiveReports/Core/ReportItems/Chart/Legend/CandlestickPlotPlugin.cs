/*
 * Builds candlestick plot definitions from plot configs and answers interface queries for itself.
 * _buildPlotDefinition accepts a config only when its type equals one looked-up resource string.
 * It then rewrites the config's encoding values in place through EncodingOptionProcessor and
 * creates a CandlestickPlotDefinition. That definition uses the layout as its plot area and the
 * schema the layout finds for the config's data. The name, type and priority values can be
 * assigned only from inside this class.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CandlestickPlotPlugin : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPlotDefinitionBuilder, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IInterfaceQueryable, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPluginInfo
    {
        private string nameValue;
        private string typeValue;
        private double priorityValue;
        public GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPlotDefinition _buildPlotDefinition(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ICoordinateLayoutDefinition layout, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.PlotConfig3 config, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPlotCoordinateSystems coordinateSystems)
        {
            // Any other config type returns null and leaves the config untouched.
            if (config.type == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 58454))
            {
                // The rewrite needs both encodings and its values to be present; otherwise the
                // values stay as given. Because config itself is modified, the caller's object
                // carries the converted values afterwards.
                if (config.encodings != null)
                {
                    if (config.encodings.values != null)
                    {
                        config.encodings.values = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EncodingOptionProcessor._fromEncodingOption(config.encodings);
                    }
                }
                // The same layout object serves as the plot area and as the source of the data
                // schema lookup.
                return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.CandlestickPlotDefinition<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ICoordinateLayoutDefinition>(layout, layout._findDataSchema(config.data), config);
            }
            return null;
        }
        public string name { get { return this.nameValue; } private set { this.nameValue = value; } }
        public string type { get { return this.typeValue; } private set { this.typeValue = value; } }
        public double priority { get { return this.priorityValue; } private set { this.priorityValue = value; } }
        /// <summary>
        /// Returns this object for either of two looked-up interface names and null for any other
        /// name.
        /// </summary>
        public GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 60602))
            {
                return this;
            }
            if (interfaceName == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 62579))
            {
                return this;
            }
            return null;
        }
    }
}
