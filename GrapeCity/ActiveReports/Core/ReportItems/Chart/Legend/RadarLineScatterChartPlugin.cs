using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents the base element for trackers on a radial plot.
    /// </summary>
    internal class RadarLineScatterChartPlugin : ChartElementBase5
    {
        /// <summary>
        /// RadarLineScatterChartPlugin constructor.
        /// </summary>
        /// <param name="value">The value.</param>
        /// <param name="axis">The axis view.</param>
        /// <param name="points">The point views.</param>
        /// <param name="shape">The render shape.</param>
        /// <param name="position">The tracker position.</param>
        public RadarLineScatterChartPlugin(
            ChartValue value,
            IAxisView axis,
            List<IPointView2> points,
            AnnularSector shape,
            double position)
            : base(value, axis, points, shape, position)
        {
        }

        /// <inheritdoc />
        public override bool _contains(double x, double y)
        {
            double offsetX = GetScrollX();
            double offsetY = GetScrollY();

            if (offsetX != 0)
            {
                x += offsetX;
            }

            if (offsetY != 0)
            {
                y += offsetY;
            }

            return base._contains(x, y);
        }
    }
}
