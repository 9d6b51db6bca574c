/*
 * Plot plugin whose name and type are both "hloc", with priority 0. _buildPlotDefinition produces
 * a DataPlotDefinition2 using the layout's data schema for the option's data, and returns null for
 * any other plot type.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotPlugin : IPlotDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        public PlotPlugin()
        {
            this.name = "hloc";
            this.type = "hloc";
            this.priority = 0;
        }
        public IPlotDefinition _buildPlotDefinition(ICoordinateLayoutDefinition layout, PlotConfig3 option, IPlotCoordinateSystems coordinateSystems)
        {
            // The string test is an exact, case-sensitive comparison.
            if (option.type == "hloc")
            {
                if (option.encodings != null)
                {
                    // When values is present it is replaced in place with the processed encodings,
                    // so the caller's option object is changed before the definition is built.
                    if (option.encodings.values != null)
                    {
                        option.encodings.values = EncodingOptionProcessor._fromEncodingOption(option.encodings);
                    }
                }
                return new DataPlotDefinition2<ICoordinateLayoutDefinition>(layout, layout._findDataSchema(option.data), option);
            }
            return null;
        }
        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            // Returns this plugin for "csv" or "plot", and null for any other interface name.
            if (interfaceName == "csv" || interfaceName == "plot")
            {
                return this;
            }
            return null;
        }
    }
}
