/*
 * Chooses the label layout object for a plot view. A CartesianPlotView3 whose axis mode is neither
 * Polar nor Radial gets an AxisLayout2, and every other view, including polar or radial Cartesian
 * ones, gets a ChartItemLayout.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartItemFactory
    {
        /// <summary>
        /// Buildses the specified coordinate.
        /// </summary>
        /// <param name="coordinate">The coordinate.</param>
        /// <param name="options">The options.</param>
        /// <returns></returns>
        public static IChartElement4 build(IPlotView coordinate, IDataLabelPlacement options)
        {
            if (coordinate is CartesianPlotView3)
            {
                var view = coordinate as CartesianPlotView3;
                var type = view._getAxisMode();

                // Polar and radial views are handled like non-Cartesian ones, so AxisLayout2 is
                // only built for Cartesian views in the remaining axis modes.
                if (type == AxisMode.Polar || type == AxisMode.Radial)
                {
                    return new ChartItemLayout(coordinate, options);
                }

                return new AxisLayout2(view, options);
            }

            return new ChartItemLayout(coordinate, options);
        }
    }
}
