/*
 * A plugin that creates a LegendView for indicator legends that are available and implement
 * ISizeEncodingModel, and returns null for every other legend. The chart finds it through
 * queryInterface and the name, type and priority properties.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendViewPlugin : ILegendViewBuilder, IInterfaceQueryable, IPluginInfo
    {
        #region ILegendViewBuilder Members
        /// <summary>
        /// Shared instance, so callers can register the plugin without creating their own copy.
        /// </summary>
        public static readonly LegendViewPlugin defaultPlugin = new LegendViewPlugin();

        public LegendViewPlugin()
        {
            name = "CartesianLegendViewCreationPlugin";
            type = "ViewCreation";
            priority = 0;
        }

        public ILegendView _buildLegendView(
            IChartPlot context,
            ILegend legend)
        {
            // The availability and indicator-type checks come first. A legend that passes them but
            // does not implement ISizeEncodingModel still gets null.
            if (legend._getAvailable() && LegendHelper._isType(legend, LegendType.Indicator))
            {
                if(legend is ISizeEncodingModel)
                    return new LegendView(context,
                        legend as ISizeEncodingModel);
            }
            return null;
        }

        #endregion

        #region IPluginInfo Members

        public string name { get; private set; }

        public string type { get; private set; }

        public double priority { get; private set; }

        /// <summary>
        /// Returns itself for the view-creation and legend-view-creation interface names and null
        /// for any other name.
        /// </summary>
        public IInterfaceQueryable queryInterface(string a)
        {
            if (a == ChartInterfaceNames.IChartViewCreationPlugin ||
                a == ChartInterfaceNames.IChartLegendViewCreationPlugin)
                return this;
            return null;
        }
        #endregion

    }
}
