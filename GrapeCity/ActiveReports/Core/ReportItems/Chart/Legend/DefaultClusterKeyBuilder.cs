/*
 * Builds the string key for a bar series from its plot and y-value encoding. The key joins the
 * plot name, the encoding identifier and the encoding's index, with a separator string between
 * them. It may then append the mirror dimension key for mirror groups on swapped non-cartesian
 * plots. It may also append the detail value's type and text when the detail's definition has a
 * default _group.
 */
using System.Linq;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.VegaCore;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DefaultClusterKeyBuilder : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IClusterKeyBuilder, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IInterfaceQueryable
    {
        /// <summary>
        /// Example: plot name "bars", identifier "sales", index 0 gives "bars", separator, "sales",
        /// separator, "0".
        /// </summary>
        public string _buildClusterKey(BarPlotView plot, SeriesData series, GrapeCity.DataVisualization.Options.AxisMode axisMode)
        {
            // This is the position of the series' y-value encoding among the plot's value
            // encodings. It is a double, so ToString formats it as a number.
            double index = ArrayExtensions.indexOf<IFilterableEncoding>(plot._getCartesianPlotDefinition()._getGenericEncodingsDefinition()._getValueEncodingDefinitions(), series._getCartesianGroupData()._yValueDefinition());
            string[] keyParts = new string[5];
            keyParts[0] = plot._getPlotDefinition()._plotOption.name;
            keyParts[1] = ResourceStrings.LookupString("", 59440);
            keyParts[2] = series._getCartesianGroupData()._yValueDefinition()._getIdentifier();
            keyParts[3] = ResourceStrings.LookupString("", 59440);
            keyParts[4] = index.ToString();
            string key = string.Concat(keyParts);
            CartesianGroupData group = series._getCartesianGroupData();
            if (group is IMirrorGroup) {
                IMirrorGroup mirrorGroup = group as IMirrorGroup;
                // The mirror key is added only when the axis mode is not Cartesian and the plot
                // swaps axes. A null mirror key is replaced by a fixed fallback string, so all
                // such series get the same suffix.
                if (axisMode != GrapeCity.DataVisualization.Options.AxisMode.Cartesian && plot._getSwapAxes()) {
                    key = key + ResourceStrings.LookupString("", 59440) + (mirrorGroup._mirrorDimension()._key() != null ? mirrorGroup._mirrorDimension()._key().toString() : ResourceStrings.LookupString("", 60040));
                }
            }
            // Applies only when a detail value exists and its definition's _group equals the
            // default. It appends the type text from NumberUtil.TypeOf and then the detail text,
            // using the fallback string when the detail is null.
            if (series._detailValue() != null && series._detailValue()._definition()._group == default) {
                string[] s = new string[5];
                s[0] = key;
                s[1] = ResourceStrings.LookupString("", 59440);
                s[2] = NumberUtil.TypeOf(series._detail());
                s[3] = ResourceStrings.LookupString("", 59440);
                s[4] = series._detail() != null ? series._detail().toString() : ResourceStrings.LookupString("", 60040);
                key = string.Concat(s);
            }
            return key;
        }

        /// <summary>
        /// Answers a single looked-up interface name and null for everything else.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("", 60225)) {
                return this;
            }
            return null;
        }
    }
}
