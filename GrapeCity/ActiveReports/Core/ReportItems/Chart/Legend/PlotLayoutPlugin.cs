/*
 * Provides a layout plugin that returns a PointFilterLayout for bar plot views in pie mode.
 * buildPlotLayout acts only when the argument list contains an entry that matches this plugin's
 * type and name and the view is a BarPlotView whose _isPie is true. In all other cases it returns
 * null. queryInterface returns the plugin itself for two interface names, and defaultPlugin is a
 * shared instance.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotLayoutPlugin : IPlotLayoutBuilder, IInterfaceQueryable, IPluginInfo
    {
        public static readonly PlotLayoutPlugin defaultPlugin = new PlotLayoutPlugin();
        public PlotLayoutPlugin()
        {
            name = "eqNumberAxisPlugin";
            type = "eqNumberAxis";
            priority = EmbeddedArrays.GetDouble(29);
        }
        /// <summary>
        /// Both type and name must match; an argument with this type but a different name does not
        /// count.
        /// </summary>
        private bool IsSamePlugin(IPlugin arg)
        {
            if (arg.type == this.type)
            {
                return arg.name == this.name;
            }
            return false;
        }
        /// <summary>
        /// A null argument list, a non-bar view, no matching plugin entry, or a bar view that is
        /// not a pie all give null.
        /// </summary>
        public IPlotLayout buildPlotLayout(CartesianPlotView3 _this, List<IPlugin> plotPolicyArguments)
        {
            if (plotPolicyArguments != null)
            {
                if (_this is BarPlotView)
                {
                    if (ArrayExtensions.filter(plotPolicyArguments, new Func<IPlugin, bool>(this.IsSamePlugin)).Count > 0)
                    {
                        if (plotPolicyArguments.Count > 0)
                        {
                            var pie = _this as BarPlotView;
                            if (pie._isPie())
                            {
                                return new PointFilterLayout();
                            }
                        }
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
            if (a == "chartLayout" || a == "dce")
            {
                return this;
            }

            return null;
        }
    }
}
