/*
 * Plugin that turns chart options into overlay definitions for connector and error-bar overlays on
 * cartesian plots. _buildOverlayDefinition only handles bar, line, scatter and area cartesian
 * plots: an IErrorBar option is wrapped directly, while an IStyled option whose type equals
 * aet.adr is first converted to ErrorBarOptions. Any other plot or option yields null. One shared
 * instance is exposed through _defaultPlugin.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ConnectorOverlayPlugin : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        /// <summary>
        /// Fixed plugin identity: name and type "default" and priority 0; the private setters keep
        /// these values from changing outside the class.
        /// </summary>
        public ConnectorOverlayPlugin()
        {
            this.name = "default";
            this.type = "default";
            this.priority = 0;
        }

        public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition plotDefinition, IChartOption option, IPlugin ctx)
        {
            if (PlotDefinitionChecks._isBarCartesianPlotDefinition(plotDefinition) || PlotDefinitionChecks._isLineCartesianPlotDefinition(plotDefinition) || PlotDefinitionChecks._isScatterCartesianPlotDefinition(plotDefinition) || PlotDefinitionChecks._isAreaCartesianPlotDefinition(plotDefinition))
            {
                // The IErrorBar check comes first, so an option implementing both IErrorBar and
                // IStyled is used as it is and never converted.
                if (option is IErrorBar)
                {
                    var seriesErrorBarCartesianOverlayItemOption = option as IErrorBar;

                    return new DisplayOverlayDefinition(plotDefinition, seriesErrorBarCartesianOverlayItemOption);
                }
                else
                {
                    if (option is IStyled)
                    {
                        var configCartesianSeriesCartesianOverlayItemOption = option as IStyled;

                        if (configCartesianSeriesCartesianOverlayItemOption.type == aet.adr)
                        {
                            // Strict mode is copied only from options that implement
                            // IStrictModeOption; for all others it is passed as null.
                            var strictMode = configCartesianSeriesCartesianOverlayItemOption is IStrictModeOption ? (configCartesianSeriesCartesianOverlayItemOption as IStrictModeOption)._strictMode : default(bool?);
                            return new DisplayOverlayDefinition(plotDefinition, new ErrorBarOptions(option.option(), strictMode));
                        }
                    }
        
                }
            }

            return null;
        }

        public string name
        {
            get; private set;
        }

        public string type
        {
            get; private set;
        }

        public double priority
        {
            get; private set;
        }

        /// <summary>
        /// Returns this plugin for the "align" and "chart" queries and null for any other type
        /// string.
        /// </summary>
        public IInterfaceQueryable queryInterface(string type)
        {
            if (type == "align" || type == "chart")
            {
                return this;
            }

            return null;
        }

        public static readonly ConnectorOverlayPlugin _defaultPlugin = new ConnectorOverlayPlugin();
    }
}
