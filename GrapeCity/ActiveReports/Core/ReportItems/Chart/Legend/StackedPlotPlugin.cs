/*
 * Plugin that builds stacked plot definitions for configs whose type matches the string it checks.
 * It has a fixed name, type and priority, and answers interface queries with itself.
 */
using GrapeCity.ActiveReports.Core.Data.Evaluation;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class StackedPlotPlugin : IPlotDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string pluginName;

        private string pluginType;

        private double pluginPriority;

        /// <summary>
        /// Set once and fixed by the private setters. Priority is 0 here, where the bar plugin uses
        /// 1.
        /// </summary>
        public StackedPlotPlugin()
        {
            name = "";
            type = "";
            priority = 0;
        }

        /// <summary>
        /// Any other config type returns null so another builder can handle it. The schema is found
        /// on the layout from the config's data reference, and the final constructor argument is
        /// null.
        /// </summary>
        public IPlotDefinition _buildPlotDefinition(ICoordinateLayoutDefinition coordinateLayout, PlotConfig3 chartDefinition, IPlotCoordinateSystems dep)
        {
            if (chartDefinition.type == "")
            {
                return new StackedPlotDefinition<ICoordinateLayoutDefinition>(coordinateLayout, coordinateLayout._findDataSchema(chartDefinition.data), chartDefinition, null);
            }
            return null;
        }

        public string name
        {
            get
            {
                return pluginName;
            }
            private set
            {
                pluginName = value;
            }
        }

        public string type
        {
            get
            {
                return pluginType;
            }
            private set
            {
                pluginType = value;
            }
        }

        public double priority
        {
            get
            {
                return pluginPriority;
            }
            private set
            {
                pluginPriority = value;
            }
        }

        /// <summary>
        /// Returns this instance for a matching identifier, and null for every other id.
        /// </summary>
        public IInterfaceQueryable queryInterface(string id)
        {
            return (id == "" || id == "") ? this : null;
        }
    }
}
