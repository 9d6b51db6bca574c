/*
 * Builds overlay definitions for forecast overlays on cartesian charts and reports its name, type
 * and priority as plugin info. _buildOverlayDefinition accepts only plot definitions that pass at
 * least one of the bar, line, scatter or area cartesian checks. It then wraps a RegressionOption
 * as it is, or builds a TimePeriodOption from an IStyled option whose type matches a looked-up
 * string. Every other option produces null. queryInterface hands back this same instance for two
 * looked-up interface names, and _defaultPlugin holds one shared instance.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ForecastPlugin : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        string pluginName;
    
        string pluginType;
    
        double pluginPriority;
    
        /// <summary>
        /// name and type are read from the same resource lookup, so both report the same string;
        /// priority comes from the embedded double table at index 0.
        /// </summary>
        public ForecastPlugin()
        {
            name = ResourceStrings.LookupString("", 62702);
            type = ResourceStrings.LookupString("", 62702);
            priority = EmbeddedArrays.GetDouble(0);
        }
    
        /// <summary>
        /// The nested checks fall through to the option tests as soon as one plot check passes, so
        /// null is returned here only when the plot is none of bar, line, scatter or area.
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
            // This test runs before the IStyled branch, so an option that is both a
            // RegressionOption and IStyled takes the regression path.
            if ((object) option is RegressionOption)
            {
                RegressionOption regression = (RegressionOption) (object) option;
                return new OverlayDefinition(plotDefinition, regression);
            }
            if ((object) option is IStyled)
            {
                IStyled styled = (object) option as IStyled;
                if (styled.type == ResourceStrings.LookupString("", 60877))
                {
                    // strictMode stays null, not false, when the styled option does not implement
                    // IStrictModeOption, which leaves TimePeriodOption to treat the mode as
                    // unspecified.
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
                    return new OverlayDefinition(plotDefinition, new TimePeriodOption(option.option(), strictMode));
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
        /// Only the two looked-up names return this; any other name, including null, fails both
        /// equality tests and gets null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if ((!(interfaceName == ResourceStrings.LookupString("", 57743)) ? 0 : 1) == 0)
            {
                if (!(interfaceName == ResourceStrings.LookupString("", 62135)))
                {
                    return null;
                }
            }
            return this;
        }
    
        /// <summary>
        /// Created once when the type is initialized and shared by every caller of _defaultPlugin.
        /// </summary>
        public static readonly ForecastPlugin _defaultPlugin = new ForecastPlugin();
    }
}
