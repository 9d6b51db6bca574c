/*
 * Supplies the layout policy for Cartesian coordinate system views through the plugin mechanism. A
 * host obtains it through queryInterface with the "coordinateSystemPlugin" key, then calls
 * _buildCoordinateSystemViewLayoutPolicy with a view. Only views that are both Cartesian
 * coordinate system views and Cartesian axes traversals, and whose definition type is "Cartesian",
 * get a CoordinateSystemLayouter. Every other view gets null.
 */
using System.Text.Json;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.O;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.TypeScript.CollectionUtilities;
using GrapeCity.DataVisualization.Chart.Styles;
using GrapeCity.DataVisualization.Chart.Styles.Underline;
using GrapeCity.DataVisualization.Chart.CartesianCharts.Cartesian;
using GrapeCity.DataVisualization.Chart.CartesianCharts.Common.Models;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Charting;
using GrapeCity.DataVisualization.Infrastructure;
using GrapeCity.DataVisualization.TypeScript;
using GrapeCity.DataVisualization.Chart.Components;
using GrapeCity.DataVisualization.Chart.Core.Models.Data.DataTable;
using GrapeCity.DataVisualization.Chart.Core.Models.Data.Encoding.Channel;
using GrapeCity.DataVisualization.Chart.Core.Models.Layer;
using GrapeCity.DataVisualization.Chart.Core.Models.Layout;
using GrapeCity.DataVisualization.Chart.Core.Models.PlotArea;
using GrapeCity.DataVisualization.Chart.Core.Models.PlotArea.PointViews;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using static __;

    internal class CoordinateSystemViewPlugin : ICoordinateSystemViewLayoutPolicyProvider, IInterfaceQueryable, IPluginInfo
    {
        
        public CoordinateSystemViewPlugin()
        {
            // These identity values use the same string that queryInterface accepts, so the
            // plugin's declared type and its query key agree.
            this.name = "Cartesian";
            this.type = "coordinateSystemPlugin";
            this.priority = 1d;
        }
        
        public ICoordinateSystemLayoutPolicy _buildCoordinateSystemViewLayoutPolicy(ICoordinateSystemView definition, IPlugin plugin)
        {
            // The type string is read up front, but it only matters once both interface checks
            // pass. If any of the three conditions fails, control falls through to null.
            var type = definition._getDefinition()._getType();
            if (definition.Is<ICartesianCoordinateSystemView>())
            {
                if (definition.Is<ICartesianAxesTraversal>())
                {
                    if (type == "Cartesian")
                    {
                        // Padding settings come from the plugin arguments when they already
                        // implement IPaddedItem. Otherwise a qt is built from the arguments'
                        // option() value and the strict-mode flag, which is null when the
                        // arguments lack IStrictModeOption.
                        var plg = plugin?.arguments;
                        bool? strictMode = plg.As<IStrictModeOption>()?._strictMode;
                        IPaddedItem param = plg.As<IPaddedItem>() ?? new qt(plg?.option(), strictMode);
                        return new CoordinateSystemLayouter(param);
                    }
                }
            }
            return null;
        }
        
        public string name { get; private set; }
        
        public string type { get; private set; }
        
        public double priority { get; private set; }
        
        /// <summary>
        /// Answers for its own plugin type or the wildcard "all"; any other key yields null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string type)
        {
            if (type == "coordinateSystemPlugin" || type == "all")
                return this;
            return null;
        }
        
        /// <summary>
        /// Shared instance, created once with the fixed name, type and priority above.
        /// </summary>
        public static readonly CoordinateSystemViewPlugin defaultPlugin = new CoordinateSystemViewPlugin();
    }
}
