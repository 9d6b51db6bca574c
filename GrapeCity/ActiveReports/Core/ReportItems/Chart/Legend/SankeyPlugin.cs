/*
 * A plot plugin that builds a Sankey plot definition only for plot configurations matching a
 * specific type and axis mode, and returns null for all others. One shared default instance is
 * exposed. It answers interface queries with itself for two accepted names.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SankeyPlugin : IPlotDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }
        public SankeyPlugin()
        {
            name = ResourceStrings.LookupString("aKcN1", 62661);
            priority = EmbeddedArrays.GetDouble(0);
            type = ResourceStrings.LookupString("nqPJOepcvFQS4FSmAm", 61513);
        }
        /// <summary>
        /// Created once when the type is initialized and shared by all callers.
        /// </summary>
        public static readonly SankeyPlugin _defaultPlugin = new SankeyPlugin();
        /// <summary>
        /// All three conditions must hold. The null check on config prevents reading axisMode from
        /// a missing config. The data schema is looked up on the layout by the plot's data
        /// reference.
        /// </summary>
        public IPlotDefinition _buildPlotDefinition(ICoordinateLayoutDefinition layout, PlotConfig3 plotConfig, IPlotCoordinateSystems coordinateSystems) => (plotConfig.type == ResourceStrings.LookupString("TI", 59333) && plotConfig.config != null && (int)plotConfig.config.axisMode == EmbeddedArrays.GetInt(1)) ? new SankeyPlot<ICoordinateLayoutDefinition>(layout, layout._findDataSchema(plotConfig.data), plotConfig) : (IPlotDefinition)null;
        /// <summary>
        /// Returns this for either accepted name and null for any other name.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName) => (interfaceName == ResourceStrings.LookupString("FvRO8ZpMrXBf", 60136) || interfaceName == ResourceStrings.LookupString("OcTi4GcyGtPrL", 58987)) ? this : null;
    }
}
