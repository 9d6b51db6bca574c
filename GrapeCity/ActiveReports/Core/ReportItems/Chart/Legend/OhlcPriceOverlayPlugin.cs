/*
 * A plugin that produces overlay definitions only for candlestick or HLOC plots and returns null
 * for all others. _defaultPlugin holds the one shared instance, whose name, type and priority the
 * constructor sets. _buildOverlayDefinition wraps an option that is already an IBarChartData
 * straight into a TrendlineOverlayDefinition. An IStyled option whose type string matches a
 * looked-up key becomes a RegressionTrendline built from its raw value and optional strict flag.
 * queryInterface returns the plugin itself for two looked-up interface names.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OhlcPriceOverlayPlugin : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        /// <summary>
        /// Shared instance, built during static initialisation.
        /// </summary>
        public static readonly OhlcPriceOverlayPlugin _defaultPlugin = new OhlcPriceOverlayPlugin();

        public OhlcPriceOverlayPlugin()
        {
            // The same key and seed feed both name and type, so they never differ.
            name = ResourceStrings.LookupString("·Ü¾Õ—ÞüÏº‘Õ¦›Ü´á¶»", 0xE171);

            type = ResourceStrings.LookupString("·Ü¾Õ—ÞüÏº‘Õ¦›Ü´á¶»", 0xE171);

            // The priority is taken from the embedded entry shared with the other overlay plugins
            // here.
            priority = EmbeddedArrays.GetDouble(1);
        }

        private string pluginName;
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

        private string pluginType;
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

        private double pluginPriority;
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
        /// The plugin argument is not read. The plot check comes first, then the IBarChartData
        /// pass-through, then conversion of a matching IStyled option.
        /// </summary>
        public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition plotDefinition, IChartOption option, IPlugin plugin)
        {
            int unsupported;
            // The candlestick test runs first and the HLOC test only after it fails, and either
            // success clears the unsupported flag.
            if (!CandlestickPluginFactory._isCandlestickPlotDefinition(plotDefinition))
            {
                if (!PlotPluginFactory._isHlocPlotDefinition(plotDefinition))
                {
                    unsupported = 1;
                }
                else
                {
                    unsupported = 0;
                }
            }
            else
            {
                unsupported = 0;
            }
            if (unsupported != 0)
            {
                return null;
            }
            else if ((object)option is IBarChartData)
            {
                // Because this check comes first, an option that is both IBarChartData and IStyled
                // is used as it is.
                IBarChartData typedOption = (object)option as IBarChartData;
                return new TrendlineOverlayDefinition(plotDefinition, typedOption);
            }
            else if ((object)option is IStyled)
            {
                IStyled styledOption = (object)option as IStyled;
                int typeMismatch;
                // On a mismatch nothing is built and control reaches the final null return.
                if (styledOption.type != ResourceStrings.LookupString("·Ü¾Õ—ÞüÏº‘Õ¦›Ü´á¶»", 0xE56F))
                {
                    typeMismatch = 1;
                }
                else
                {
                    typeMismatch = 0;
                }
                if (typeMismatch == 0)
                {
                    System.Nullable<bool> strictMode, strictValue;
                    int notStrictOption;
                    if (!((object)styledOption is IStrictModeOption))
                    {
                        notStrictOption = 1;
                    }
                    else
                    {
                        notStrictOption = 0;
                    }
                    if (notStrictOption == 0)
                    {
                        // The strict flag is taken only from IStrictModeOption implementations,
                        // otherwise it remains a nullable without a value.
                        strictValue = ((IStrictModeOption)(object)styledOption)._strictMode;
                    }
                    else
                    {
                        strictValue = default(System.Nullable<bool>);
                    }
                    strictMode = strictValue;
                    // RegressionTrendline receives the underlying value from option.option()
                    // together with the strict flag.
                    return new TrendlineOverlayDefinition(plotDefinition, new RegressionTrendline(option.option(), strictMode));
                }
            }
            // Supported plot, but the option matched neither branch.
            return null;
        }

        /// <summary>
        /// Returns this for either looked-up name and null for any other string.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            int supported;
            if (!(interfaceName == ResourceStrings.LookupString("·Ü¾Õ—ÞüÏº‘Õ¦›Ü´á¶»", 0xF5F6)))
            {
                if (!(interfaceName == ResourceStrings.LookupString("·Ü¾Õ—ÞüÏº‘Õ¦›Ü´á¶»", 0xED3E)))
                {
                    supported = 0;
                }
                else
                {
                    supported = 1;
                }
            }
            else
            {
                supported = 1;
            }
            if (supported != 0)
            {
                return this;
            }
            return null;
        }
    }
}
