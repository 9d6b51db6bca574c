/*
 * Supplies a plugin that turns a color-map option into a RangeColorPolicy for Cartesian plot
 * views. _buildPlotColorPolicy reads the plugin's arguments and puts them into aaf form, wrapping
 * anything else in afj together with any strict-mode flag. It builds a policy only when an
 * out-of-range color resolves; every other path returns null. queryInterface answers two interface
 * names by returning the plugin itself, and defaultPlugin is a shared instance.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ColorPolicyPlugin : IPlotColorPolicyBuilder, IInterfaceQueryable, IPluginInfo
    {
        public static readonly ColorPolicyPlugin defaultPlugin = new ColorPolicyPlugin();
        public ColorPolicyPlugin()
        {
            name = "colorMapPlugin";
            type = "colorMap";
            priority = 0;
        }
        public IPlotColorBuilder _buildPlotColorPolicy(IPlotView a, IPlugin b)
        {
            var _this = a as CartesianPlotView3;
            if (_this != null)
            {
                // Only axis mode 0 is handled; any other mode returns no policy.
                if (_this._getAxisMode() != 0)
                {
                    return null;
                }
                var _option = (b == null ? null : b.arguments);
                var _strictMode = ((_option as IStrictModeOption) == null ? null : (_option as IStrictModeOption)._strictMode);
                // An existing aaf is used as it is; otherwise afj wraps the raw option (null when
                // there are no arguments) and the strict-mode flag.
                var option = ((_option as aaf) == null ? new afj((_option == null ? null : _option.option()), _strictMode) : (_option as aaf));
                if (option.outOfRangeColor != null)
                {
                    var outOfRageColor = ChartStyleConverter._colorFromOption(option.outOfRangeColor);
                    if (outOfRageColor != null)
                    {
                        // A null ranges list becomes an empty list, and the policy then returns
                        // null from every _buildColor call.
                        return new RangeColorPolicy((option.ranges == null ? new List<IGradientRange>() : option.ranges), outOfRageColor);
                    }
                }
            }
            return null;
        }
        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }
        public IInterfaceQueryable queryInterface(string a)
        {
            if (a == "ColorMapPlot" || a == "duv")
            {
                return this;
            }

            return null;
        }
    }
}
