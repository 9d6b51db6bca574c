/*
 * A plugin entry that describes the bar plot and builds its plot definition. The constructor fixes
 * the name and type from looked-up resource strings and sets priority to 0. _buildPlotDefinition
 * returns a PlotViewFactory only when the config's type matches one looked-up string.
 * queryInterface reports support for two interface names.
 */
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.VegaCore;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BarPlotOption : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPlotDefinitionBuilder, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IInterfaceQueryable, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPluginInfo
    {
        private string nameField;

        private string typeField;

        private double priorityField;

        public BarPlotOption()
        {
            name = ResourceStrings.LookupString("", 59851);
            type = ResourceStrings.LookupString("", 62629);
            priority = 0;
        }

        public IPlotDefinition _buildPlotDefinition(ICoordinateLayoutDefinition layout, PlotConfig3 config, IPlotCoordinateSystems coordinateSystems)
        {
            // Any other plot type yields null; a match binds the factory to the layout, the schema
            // the layout finds for config.data, and the config itself.
            if (config.type == ResourceStrings.LookupString("", 61386)) {
                return new PlotViewFactory<ICoordinateLayoutDefinition>(layout, layout._findDataSchema(config.data), config, null);
            }
            return null;
        }

        /// <summary>
        /// Name, type and priority all have private setters, so they cannot change after
        /// construction.
        /// </summary>
        public string name
        {
            get
            {
                return nameField;
            }

            private set
            {
                nameField = value;
            }
        }

        public string type
        {
            get
            {
                return typeField;
            }

            private set
            {
                typeField = value;
            }
        }

        public double priority
        {
            get
            {
                return priorityField;
            }

            private set
            {
                priorityField = value;
            }
        }

        /// <summary>
        /// Returns itself for either of two looked-up interface names and null for anything else.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("", 61110) || interfaceName == ResourceStrings.LookupString("", 61943)) {
                return this;
            }
            return null;
        }
    }
}
