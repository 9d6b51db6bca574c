/*
 * Base for chart axis elements. It keeps the axis option, orientation, plugin registry and
 * coordinate system type taken at construction, and hands out the axis view builder through
 * queryInterface.
 */
using Orientation = GrapeCity.DataVisualization.Chart.Orientation;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class ChartElementBase4 : ILayoutContext, IInterfaceQueryable
    {
        private readonly IAxisViewBuilder axisViewBuilder;

        public ChartElementBase4(
            ICoordinateSystemDefinition coordinateSystem,
            IAxis2 option,
            Orientation orientation,
            IAxisViewBuilder viewBuilder
        )
        {
            _option = option;
            _pluginCollection = coordinateSystem._pluginCollection;
            _coordinateSystemType = coordinateSystem._getType();
            axisViewBuilder = viewBuilder;
            _orientation = orientation;
        }

        public IAxis2 _option { get; private set; }
        public PluginRegistry _pluginCollection { get; private set; }
        public string _coordinateSystemType { get; }
        public Orientation _orientation { get; private set; }

        /// <summary>
        /// Both the default title padding and the default label padding are a fixed 24.
        /// </summary>
        public double _getDefaultTitlePadding()
        {
            return 24d;
        }

        public double _getDefaultLabelPadding()
        {
            return 24d;
        }

        /// <summary>
        /// Only "coordinateSystemRenderer" returns something, which is the axis view builder passed
        /// to the constructor; any other name gives null.
        /// </summary>
        public IInterfaceQueryable? queryInterface(string name)
        {
            if (name == "coordinateSystemRenderer")
            {
                return axisViewBuilder;
            }

            return null;
        }
    }
}
