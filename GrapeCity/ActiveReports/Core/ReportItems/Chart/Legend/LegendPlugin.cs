/*
 * Supplies the built-in legend plugin: it reports its name, type and priority, answers interface
 * queries for "plugin" and "legend.plugin" with itself, and builds a DataPointLabelBuilder for
 * suitable legends. A shared instance is kept in _defaultPlugin.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendPlugin : ILegendInitializerProvider, IInterfaceQueryable, IPluginInfo
    {
        private string _name;
        private string _type;
        private double _priority;

        public LegendPlugin()
        {
            name = "_default.legend.plugin";
            type = "legend";
            priority = EmbeddedArrays.GetDouble(0);
        }

        public ILegendInitializer _buildLegendInitializer(ILegend legend)
        {
            // Both tests must pass, since the builder needs the legend cast to DataPointCollection
            // and its _definitions turned into an ILegendValuesDefinition array; any other legend
            // gets null.
            return legend._getDefinition() is ILegendValuesDefinition && legend is DataPointCollection ? new DataPointLabelBuilder(legend as DataPointCollection, ArrayExtensions.asArray<ILegendValuesDefinition>((legend as DataPointCollection)._definitions)) : null;
        }

        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            // Any other interface name yields null, so callers can tell the query is unsupported.
            if (interfaceName != "plugin" && interfaceName != "legend.plugin")
            {
                return null;
            }

            return this;
        }

        public static readonly LegendPlugin _defaultPlugin = new LegendPlugin();

        public string name
        {
            get { return _name; }
            private set { _name = value; }
        }

        public string type
        {
            get { return _type; }
            private set { _type = value; }
        }

        public double priority
        {
            get { return _priority; }
            private set { _priority = value; }
        }
    }
}
