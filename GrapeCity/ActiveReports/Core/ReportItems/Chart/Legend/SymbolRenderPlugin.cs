/*
 * Supplies the view render for symbol bars. _buildViewRender returns a SymbolViewRender only when
 * the requested render type matches a ResourceStrings entry and the view is a BarPlotView, and it
 * returns null in every other case. The render's settings come from ResolveOptions, which reads
 * the arguments of the plugin passed in. The plugin identifies itself through a looked-up name and
 * type with priority 0, and queryInterface answers two names with itself.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartAreaItems;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SymbolRenderPlugin : IViewRenderBuilder, IInterfaceQueryable, IPluginInfo
    {
        string _name;

        string _type;

        double _priority;

        public SymbolRenderPlugin()
        {
            name = ResourceStrings.LookupString("", 61932);
            priority = 0;
            type = ResourceStrings.LookupString("", 60559);
        }

        public IViewRender _buildViewRender(string renderType, IView view, IPlugin plugin)
        {
            if (renderType == ResourceStrings.LookupString("", 59684))
            {
                if (view is IPlotView)
                {
                    if ((view as IPlotView) is BarPlotView)
                    {
                        return new SymbolViewRender (ResolveOptions (plugin));
                    }
                }
            }

            return null;
        }

        public string name
        {
            get
            {
                return _name;
            }

            private set
            {
                _name = value;
            }
        }

        public string type
        {
            get
            {
                return _type;
            }

            private set
            {
                _type = value;
            }
        }

        public double priority
        {
            get
            {
                return _priority;
            }

            private set
            {
                _priority = value;
            }
        }

        /// <summary>
        /// Unlike the axis scale plugin, an unmatched name returns null here rather than falling
        /// back to a base lookup.
        /// </summary>
        public IInterfaceQueryable queryInterface(string name)
        {
            if (name == ResourceStrings.LookupString("", 60717) || name == ResourceStrings.LookupString("", 62438))
            {
                return this;
            }

            return null;
        }

        /// <summary>
        /// Arguments that already implement ISymbolBarOption are used as they are. Other arguments
        /// have their option() wrapped in SymbolOptions, together with their strict-mode flag when
        /// they implement IStrictModeOption, or null when they don't. A null plugin or null
        /// arguments yields null, which SymbolViewRender treats as empty settings.
        /// </summary>
        private ISymbolBarOption ResolveOptions(IPlugin plugin)
        {
            if (plugin != null)
            {
                if (plugin.arguments != null)
                {
                    IChartOption arguments = plugin.arguments;
                    if (arguments is ISymbolBarOption)
                    {
                        return arguments as ISymbolBarOption;
                    }
                    else
                    {
                        bool? strictMode = (arguments is IStrictModeOption) ? ((IStrictModeOption) arguments)._strictMode : (bool?) null;
                        return new SymbolOptions (arguments.option (), strictMode);
                    }
                }
            }

            return null;
        }
    }
}
