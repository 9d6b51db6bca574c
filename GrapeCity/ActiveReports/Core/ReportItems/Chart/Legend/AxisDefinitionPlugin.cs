/*
 * Builds tick-axis definitions for plots that report one of two coordinate system types, and
 * registers itself under a fixed name, type and priority. _buildAxisDefinition works out the axis
 * orientation from the axis type and the plot's swapAxes option. It then takes tick and label
 * intervals from the plugin arguments and hands both to a TickAxisDefinition, which carries an
 * AxisViewFactory that later creates the matching axis view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AxisDefinitionPlugin : IAxisDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string _name;
        private string _type;
        private double _priority;
        public AxisDefinitionPlugin()
        {
            name = "D0002";
            type = "D0003";
            // Priority is read from the embedded value table rather than given as a literal.
            priority = EmbeddedArrays.GetDouble(24);
        }
        public ILayoutContext _buildAxisDefinition(ICoordinateSystemDefinition coordinateSystem, IPlotDefinition plot, IAxis2 axis, IPlugin plugin)
        {
            string coordinateSystemType = plot._getCoordinateSystemType();
            // Any other coordinate system type returns null, so no axis definition is built for
            // that plot.
            if (coordinateSystemType == "D0000" || coordinateSystemType == "D0001")
            {
                // When swapAxes compares equal to false, a horizontal axis stays horizontal and
                // any other axis type becomes vertical; otherwise the two results are exchanged.
                GrapeCity.DataVisualization.Chart.Orientation orientation = (plot._plotConfigOption.swapAxes == false ? axis.type == GrapeCity.DataVisualization.Chart.Orientation.Horizontal ? GrapeCity.DataVisualization.Chart.Orientation.Horizontal : GrapeCity.DataVisualization.Chart.Orientation.Vertical : axis.type == GrapeCity.DataVisualization.Chart.Orientation.Horizontal ? GrapeCity.DataVisualization.Chart.Orientation.Vertical : GrapeCity.DataVisualization.Chart.Orientation.Horizontal);
                IChartOption arguments = plugin?.arguments;
                System.Nullable<bool> strictMode = (arguments is IStrictModeOption strictOption ? strictOption._strictMode : default(System.Nullable<bool>));
                // Arguments that already implement ITickIntervals are used as they are. Otherwise
                // their raw option and strict mode are wrapped in AxisIntervals, and this also
                // runs when plugin is null, with both values null.
                ITickIntervals intervals = (arguments is ITickIntervals tickIntervals ? tickIntervals : new AxisIntervals(arguments?.option(), strictMode));
                return new TickAxisDefinition(coordinateSystem, axis, orientation, intervals);
            }
            return null;
        }
        public string name
        {
            get
            {
                return _name;
            }
            private set
            {
                _name = value;
            }
        }
        public string type
        {
            get
            {
                return _type;
            }
            private set
            {
                _type = value;
            }
        }
        public double priority
        {
            get
            {
                return _priority;
            }
            private set
            {
                _priority = value;
            }
        }
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            // Only "IPlugin" and "IAxesLayout" return this instance; any other name gets null.
            if (interfaceName == "IPlugin" || interfaceName == "IAxesLayout")
            {
                return this;
            }
            return null;
        }
        public static readonly AxisDefinitionPlugin defaultPlugin = new AxisDefinitionPlugin();
    }
}
