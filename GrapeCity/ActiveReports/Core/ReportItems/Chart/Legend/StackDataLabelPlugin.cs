/*
 * Data label plugin that builds a StackBarDataLabelView. Four things must hold: the label model's
 * scope equals a looked-up string, a plugin is given, the plot type is not "plot" or either of two
 * looked-up types, and the resolved placement has the same scope. The placement is the plugin
 * arguments themselves when they implement IDataLabelPlacement. Otherwise it is a new DataLabel2
 * built from the arguments' option JSON and strict mode flag.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    class StackDataLabelPlugin : IDataLabelDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        public StackDataLabelPlugin()
        {
            name = ResourceStrings.LookupString("",57561);
            priority = EmbeddedArrays.GetDouble(29);
            type = ResourceStrings.LookupString("",63706);
        }

        /// <summary>
        /// Shared instance, built once when the class is first used.
        /// </summary>
        public static readonly StackDataLabelPlugin defaultPlugin = new StackDataLabelPlugin();


        public IDataLabelDefinition _buildDataLabelDefinition(IPlotDefinition plotDefinition , DataLabelModel dataLabel , IPlugin plugin)
        {
            if(dataLabel.scope == ResourceStrings.LookupString("",60610))
            {
                if(plugin != null)
                {
                    if(plotDefinition._getType() == "plot" || plotDefinition._getType() == ResourceStrings.LookupString("",59829) || plotDefinition._getType() == ResourceStrings.LookupString("",63296))
                    {
                        return null;
                    }

                    IChartOption arguments = plugin.arguments;
                    // strictMode stays null when the arguments do not implement IStrictModeOption.
                    bool? strictMode = !( arguments is IStrictModeOption ) ? (bool?)null : ( (IStrictModeOption)arguments )._strictMode;

                    IDataLabelPlacement placement;
                    if(arguments is IDataLabelPlacement == false)
                    {
                        // Null arguments give DataLabel2 a null JSON option.
                        var dataLabelOption = new DataLabel2( (arguments != null ? arguments.option() : (System.Text.Json.JsonElement?)null) , strictMode );

                        placement = dataLabelOption;
                    }

                    else
                    {
                        placement = (IDataLabelPlacement)arguments;
                    }

                    // The scope is checked again on the resolved placement, since it may differ
                    // from the label model's scope.
                    if(placement.scope == ResourceStrings.LookupString("",60610))
                    {
                        return new StackBarDataLabelView(plotDefinition , placement);
                    }
                }
            }

            return null;
        }
        public string name {get;private set;}
        public string type {get;private set;}
        public double priority {get;private set;}



        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if(interfaceName == ResourceStrings.LookupString("",61718) || interfaceName == ResourceStrings.LookupString("",63151))
            {
                return this;
            }

            return null;
        }
    }
}
