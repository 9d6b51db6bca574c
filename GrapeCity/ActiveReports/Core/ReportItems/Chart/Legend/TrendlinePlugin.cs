/*
 * Builds overlay definitions for moving-average trendlines on cartesian charts and reports its
 * name, type and priority as plugin info. _buildOverlayDefinition accepts only plot definitions
 * that pass at least one of the bar, line, scatter or area cartesian checks. It then wraps an
 * IMovingAverage option as it is, or builds CumulativeMovingAverageTrendlineOptions from an
 * IStyled option whose type matches a looked-up string. Every other option produces null.
 * queryInterface returns this instance for two looked-up names, and _defaultPlugin holds one
 * shared instance.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TrendlinePlugin : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        string pluginName;
    
        string pluginType;
    
        double pluginPriority;
    
        /// <summary>
        /// name and type come from one resource lookup and so always match; priority is the
        /// embedded double at index 0.
        /// </summary>
        public TrendlinePlugin()
        {
            name = ResourceStrings.LookupString("", 62248);
            type = ResourceStrings.LookupString("", 62248);
            priority = EmbeddedArrays.GetDouble(0);
        }
    
        /// <summary>
        /// The nested plot checks fall through to the option tests once any one passes; null is
        /// returned here only when all four fail.
        /// </summary>
        public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition plotDefinition, IChartOption option, IPlugin plugin)
        {
            if ((!PlotDefinitionChecks._isBarCartesianPlotDefinition(plotDefinition) ? 0 : 1) == 0)
            {
                if ((!PlotDefinitionChecks._isLineCartesianPlotDefinition(plotDefinition) ? 0 : 1) == 0)
                {
                    if ((!PlotDefinitionChecks._isScatterCartesianPlotDefinition(plotDefinition) ? 0 : 1) == 0)
                    {
                        if (!PlotDefinitionChecks._isAreaCartesianPlotDefinition(plotDefinition))
                        {
                            return null;
                        }
                    }
                }
            }
            // IMovingAverage is tested before IStyled, so an option implementing both is wrapped
            // as it is and not rebuilt.
            if ((object) option is IMovingAverage)
            {
                IMovingAverage movingAverage = (IMovingAverage) (object) option;
                return new OverlayDefinition(plotDefinition, movingAverage);
            }
            if ((object) option is IStyled)
            {
                IStyled styled = (object) option as IStyled;
                if (styled.type == ResourceStrings.LookupString("", 63513))
                {
                    // When the styled option lacks IStrictModeOption, strictMode is null rather
                    // than false, so the new options object receives an unspecified mode.
                    System.Nullable<bool> strictMode, resolved;
                    if ((!((object) styled is IStrictModeOption) ? 0 : 1) == 0)
                    {
                        System.Nullable<bool> none;
                        none = default(System.Nullable<bool>);
                        resolved = none;
                    }
                    else
                    {
                        resolved = ((IStrictModeOption) (object) styled)._strictMode;
                    }
                    strictMode = resolved;
                    // The new options object is built from option.option() and the resolved strict
                    // mode, not from the styled wrapper itself.
                    return new OverlayDefinition(plotDefinition, new CumulativeMovingAverageTrendlineOptions(option.option(), strictMode));
                }
            }
            return null;
        }
    
        public string name
        {
            get
            {
                return pluginName;
            }
            private set
            {
                pluginName = value;
            }
        }
    
        public string type
        {
            get
            {
                return pluginType;
            }
            private set
            {
                pluginType = value;
            }
        }
    
        public double priority
        {
            get
            {
                return pluginPriority;
            }
            private set
            {
                pluginPriority = value;
            }
        }
    
        /// <summary>
        /// Two looked-up names return this; any other name, null included, returns null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if ((!(interfaceName == ResourceStrings.LookupString("", 61592)) ? 0 : 1) == 0)
            {
                if (!(interfaceName == ResourceStrings.LookupString("", 62706)))
                {
                    return null;
                }
            }
            return this;
        }
    
        /// <summary>
        /// Initialized once with the type and shared through _defaultPlugin.
        /// </summary>
        public static readonly TrendlinePlugin _defaultPlugin = new TrendlinePlugin();
    }
}
