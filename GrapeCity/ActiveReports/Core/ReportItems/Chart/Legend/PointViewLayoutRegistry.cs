/*
 * Registry of view-layout builders for chart points, whose lazily created shared default holds a
 * RectangleBarViewLayout followed by an AxisModeViewLayout.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.VegaCore;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointViewLayoutRegistry : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ViewLayoutPlugin
    {
        public PointViewLayoutRegistry(System.Collections.Generic.List<IViewLayoutBuilder> builders, string pluginType) : base(builders, pluginType)
        {
        }

        /// <summary>
        /// Synchronized on the type, so concurrent first calls create only one default. The two
        /// builders match different bar plots, rectangle bars versus radial or polygonal bars, and
        /// each returns null for elements it does not claim.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static PointViewLayoutRegistry _defaultBuildInPointViewLayoutBuilders()
        {
            if (defaultRegistry == null) {
                defaultRegistry = new PointViewLayoutRegistry(new System.Collections.Generic.List<IViewLayoutBuilder>() { new RectangleBarViewLayout(), new AxisModeViewLayout() }, ResourceStrings.LookupString("", 59973));
            }
            return defaultRegistry;
        }
        private static PointViewLayoutRegistry defaultRegistry;
    }
}
