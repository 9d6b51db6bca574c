/*
 * Default bar-width policy, shared through one static instance and returned when no plugin builder
 * supplies a policy.
 */
using System;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.VegaCore;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DefaultBarWidthOptionPolicy : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IBarWidthOptionPolicy
    {
        /// <summary>
        /// A missing or NaN width yields a stored default value; any other width is clamped to the
        /// range 0 to 1. For example, 1.4 becomes 1, -0.2 becomes 0, and 0.6 stays 0.6.
        /// </summary>
        public double buildBarWidthOption(IPlotModel model, System.Nullable<double> width)
        {
            if (!width.HasValue || NumberUtil.isNaN(width)) {
                return EmbeddedArrays.GetDouble(56);
            }
            if (width > 1) {
                width = 1;
            }
            if (width < 0) {
                width = 0;
            }
            return width.Value;
        }

        public DefaultBarWidthOptionPolicy()
        {
        }

        public static readonly DefaultBarWidthOptionPolicy _policy = new DefaultBarWidthOptionPolicy();
    }
}
