/*
 * Plugin entry point that turns a chart option into an annotation overlay definition, for bar,
 * line, scatter and area cartesian plots only. Sized options are used directly. Styled options of
 * one looked-up type are wrapped in an AngledItem that carries their strict mode, and anything
 * else yields null. Name, type and priority are fixed in the constructor, and _defaultPlugin holds
 * a shared instance.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AnnotationOverlayPlugin : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string pluginName;
        private string pluginType;
        private double pluginPriority;

        public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition plotDefinition, IChartOption option, IPlugin plugin)
        {
            // Other plot kinds are rejected before the option is examined.
            if (!PlotDefinitionChecks._isBarCartesianPlotDefinition(plotDefinition)
                && !PlotDefinitionChecks._isLineCartesianPlotDefinition(plotDefinition)
                && !PlotDefinitionChecks._isScatterCartesianPlotDefinition(plotDefinition)
                && !PlotDefinitionChecks._isAreaCartesianPlotDefinition(plotDefinition))
            {
                return null;
            }
            // An ISizedItem takes precedence even when the option would also pass the styled check
            // below.
            ISizedItem sizedItem = option as ISizedItem;
            if (sizedItem != null)
            {
                return new AnnotationOverlayDefinition(plotDefinition, sizedItem);
            }
            IStyled styled = option as IStyled;
            if (styled != null && styled.type == ResourceStrings.LookupString("", 62990))
            {
                // Strict mode stays null when the option does not implement IStrictModeOption.
                System.Nullable<bool> strictMode;
                if (styled is IStrictModeOption)
                {
                    strictMode = ((IStrictModeOption)styled)._strictMode;
                }
                else
                {
                    strictMode = default(System.Nullable<bool>);
                }
                // The wrapper is built from the option's option() value and serves as the sized
                // item the definition expects.
                return new AnnotationOverlayDefinition(plotDefinition, new AngledItem(option.option(), strictMode));
            }
            return null;
        }

        public string name { get { return pluginName; } private set { pluginName = value; } }
        public string type { get { return pluginType; } private set { pluginType = value; } }
        public double priority { get { return pluginPriority; } private set { pluginPriority = value; } }

        /// <summary>
        /// Returns this plugin for either of two looked-up interface names and null for any other
        /// name.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("", 58357) || interfaceName == ResourceStrings.LookupString("", 61898))
            {
                return this;
            }
            return null;
        }

        /// <summary>
        /// Shared instance created at type initialization; the constructor fills in its name, type
        /// and priority.
        /// </summary>
        public static readonly AnnotationOverlayPlugin _defaultPlugin = new AnnotationOverlayPlugin();

        public AnnotationOverlayPlugin()
        {
            // Name and type use the same looked-up string, and the priority comes from
            // EmbeddedArrays.
            name = ResourceStrings.LookupString("", 61408);
            type = ResourceStrings.LookupString("", 61408);
            priority = EmbeddedArrays.GetDouble(0);
        }
    }
}
