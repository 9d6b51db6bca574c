/*
 * Plot layout plugin that returns a ReversedPointStackLayout for stacked bar plots that are not
 * funnels. It does so only when the supplied plugin list has an entry whose name and type equal
 * this plugin's own. Those values come from ResourceStrings and EmbeddedArrays in the constructor,
 * and queryInterface returns the instance for two looked-up interface names.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    class ReversedStackLayoutPlugin : IPlotLayoutBuilder, IInterfaceQueryable, IPluginInfo
    {
        public ReversedStackLayoutPlugin()
        {
            name = ResourceStrings.LookupString("",60595);
            type = ResourceStrings.LookupString("",62116);
            priority = EmbeddedArrays.GetDouble(29);
        }

        /// <summary>
        /// Shared instance, built once when the class is first used.
        /// </summary>
        public static readonly ReversedStackLayoutPlugin defaultPlugin = new ReversedStackLayoutPlugin();

        /// <summary>
        /// Both type and name must match. A plugin with only one of them equal is not counted.
        /// </summary>
        private bool MatchesPlugin(IPlugin plugin)
        {
            if(plugin.type == type && plugin.name == name)
            {
                return true;
            }

            return false;
        }
        /// <summary>
        /// Checks run in order, and the first failure returns null: a null list, a count not above
        /// an EmbeddedArrays constant, no matching plugin, a plot that is not a BarPlotView, a
        /// funnel, or a plot that is not stacked. Each success builds a new layout.
        /// </summary>
        public IPlotLayout buildPlotLayout(CartesianPlotView3 plotView, List<IPlugin> plugins)
        {
            if(plugins == null)
            {
                return null;
            }

            int pluginCount = plugins.Count;
            if(pluginCount <= EmbeddedArrays.GetInt(0))
            {
                return null;
            }

            var matchingPlugins = ArrayExtensions.filter(plugins,MatchesPlugin);
            if(matchingPlugins.Count <= EmbeddedArrays.GetInt(0))
            {
                return null;
            }

            if(plotView is BarPlotView == false)
            {
                return null;
            }

            BarPlotView barPlotView = (BarPlotView)plotView;

            if(barPlotView._isFunnel())
            {
                return null;
            }

            if(barPlotView._isStack() == false)
            {
                return null;
            }

            return new ReversedPointStackLayout();
        }
        public string name {get;private set;}
        public string type {get;private set;}
        public double priority {get;private set;}



        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if(interfaceName == ResourceStrings.LookupString("",62791) || interfaceName == ResourceStrings.LookupString("",62909))
            {
                return this;
            }

            return null;
        }
    }
}
