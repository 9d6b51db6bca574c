/*
 * Builds a mirrored X/Y coordinate system for Cartesian charts whose plot options ask for swapped
 * axes, and is exposed to the chart as a plugin through queryInterface and the name, type and
 * priority properties. Any other name, charts with no swapping plot, and charts with a dotted
 * category field all get null, which leaves the choice to other builders.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CoordinateSystemPlugin2 : ICoordinateSystemDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        #region ICoordinateSystemDefinitionBuilder Members

        /// <summary>
        /// Shared instance, so callers can register the plugin without creating their own copy.
        /// </summary>
        public static readonly CoordinateSystemPlugin2 defaultPlugin = new CoordinateSystemPlugin2();

        public CoordinateSystemPlugin2()
        {
            name = "CartesianCoordinateSystemPlugin";
            type = "CoordinateSystem";
            priority = 2;
        }

        public ICoordinateSystemDefinition _buildCoordinateSystemDefinition(
            ICoordinateLayoutDefinition chart,
            string name,
            HAlign? halign,
            VAlign? valign)
        {
            if (name == "Cartesian")
            {
                // At least one plot option must have a config whose swapAxes is true; options
                // without a config count as not swapped.
                if (ArrayExtensions.AnyMatches(chart._plotOptions, op =>
                    {
                        return op.config == null ? false : op.config.swapAxes;
                    }))
                {
                    // A category field with more than one dot-separated part disables mirroring:
                    // "a.b" splits into two parts and the method returns null, while "a" splits
                    // into one part and allows it.
                    if (!ArrayExtensions.AnyMatches(chart._plotOptions, op =>
                    {
                        return op.encodings == null || op.encodings.category == null
                            ? false
                            : StringUtil.split(op.encodings.category.field, ".").Count > 1;
                    }))
                        return new MirrorXyCoordinateSystem(chart, halign, valign);
                }
            }
            return null;
        }

        #endregion

        #region IPluginInfo Members

        public string name { get; private set; }

        public string type { get; private set; }

        public double priority { get; private set; }

        public IInterfaceQueryable queryInterface(string a)
        {
            // Returns itself for both interface names and null for any other name.
            if (a == ChartInterfaceNames.IChartViewCreationPlugin ||
                a == ChartInterfaceNames.IChartCoordinateSystemPlugin)
                return this;
            return null;
        }
        #endregion

    }
}
