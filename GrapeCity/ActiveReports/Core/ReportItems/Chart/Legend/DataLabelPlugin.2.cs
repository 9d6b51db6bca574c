/*
 * A data-label plugin that builds a DefaultDataLabelDefinition for qualifying plot definitions and
 * answers interface queries for the definition builder with itself.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Basic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    /// <summary>
    /// Create data label defition for plot defination.
    /// Data label defition share with data label view and add data label for plot parts.
    /// </summary>
    internal class DataLabelPlugin : IDataLabelDefinitionBuilder, IInterfaceQueryable, IPluginInfo {

        public static readonly DataLabelPlugin defaultPlugin = new DataLabelPlugin();

        /// <summary>
        /// Identity seen by the plugin host: a fixed name, an empty type and a looked-up priority.
        /// </summary>
        public DataLabelPlugin() {
            name = "_renderDataLabel";
            type = "";
            priority = EmbeddedArrays.GetDouble(29);
        }

        private bool IsTopOrBottomN(IPlotDefinition plotDefinition) {
            if (plotDefinition._plotConfigOption.axisMode == GrapeCity.DataVisualization.Options.AxisMode.TopN) {
                return true;
            }

            if (plotDefinition._plotConfigOption.axisMode == GrapeCity.DataVisualization.Options.AxisMode.BottomN) {
                return true;
            }

            return false;
        }

        /// <summary>
        /// Build data label definition for plot difination<br/>
        /// Difiatioin of data label view is a element option.
        /// </summary>
        /// <param name="plotDefinition">Plot defination</param>
        /// <param name="dataLabel">Part of chart option</param>
        /// <param name="plugin">Element option</param>
        public IDataLabelDefinition _buildDataLabelDefinition(IPlotDefinition plotDefinition, DataLabelModel dataLabel, IPlugin plugin) {
            // Returns null unless a plugin is given and the plot is a candlestickPlot with
            // unswapped axes and a TopN or BottomN axis mode. The scope on both the model and the
            // resolved option must also be absent, defaultPoint or series.
            if (dataLabel.scope != null) {
                if (dataLabel.scope != "defaultPoint"
                    && dataLabel.scope != "series") {
                    return null;
                }
            }

            if (plugin == null) {
                return null;
            }

            if (plotDefinition._getType() != "candlestickPlot") {
                return null;
            }

            if (plotDefinition._plotConfigOption.swapAxes) {
                return null;
            }

            if (!IsTopOrBottomN(plotDefinition)) {
                return null;
            }

            bool? strictMode = (plugin.arguments as IStrictModeOption)?._strictMode;
            // Arguments that already implement IDataLabelCallout are used as they are. Otherwise
            // their option() is wrapped in an Annotation with the strict-mode flag, which stays
            // null when the arguments don't expose one.
            IDataLabelCallout option = (plugin.arguments as IDataLabelCallout ?? new Annotation(plugin.arguments?.option(), strictMode));
            if (option.scope != null) {
                if (option.scope != "defaultPoint"
                    && option.scope != "series") {
                    return null;
                }
            }

            return new DefaultDataLabelDefinition(plotDefinition, option);
        }

        public string name {
            get; private set;
        }

        public string type {
            get; private set;
        }

        public double priority {
            get; private set;
        }

        /// <summary>
        /// Both "definition" and "_buildDataLabelDefinition" resolve to this plugin; any other name
        /// yields null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName) {
            switch (interfaceName) {
                case "definition":
                case "_buildDataLabelDefinition":
                    return this;
            }

            return null;
        }
    }
}
