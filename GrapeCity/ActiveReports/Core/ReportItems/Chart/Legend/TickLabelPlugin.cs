/*
 * Builds a multi-row layout for tick labels. Only an axis whose definition has orientation zero
 * and whose view is an ILabelAxisView gets a layout; every other axis gets null. The row count
 * comes from the plugin arguments, read directly as zo or as a RowOptions built from their JSON
 * and strict-mode flag. When no row value is set, it falls back to a stored default. The
 * constructor takes name, type and priority from resources, and queryInterface returns this
 * instance for two names.
 */
using GrapeCity.ActiveReports.Rendering.Core;
using GrapeCity.ActiveReports.Rendering.Platform;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TickLabelPlugin : ITickLabelLayoutPolicyBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string nameValue;

        private string typeValue;

        private double priorityValue;

        public TickLabelPlugin()
        {
            name = ResourceStrings.LookupString("", 61896);
            type = ResourceStrings.LookupString("", 62771);
            priority = EmbeddedArrays.GetDouble(0);
        }

        public ITickLabelLayoutPolicy _buildTickLabelLayoutPolicy(IAxisView axis, IPlugin plugin)
        {
            if ((int)axis._getDefinition()._orientation == 0 && axis is ILabelAxisView)
            {
                // A null plugin is tolerated: its arguments become null, which leads to the
                // RowOptions path with null JSON.
                IChartOption arguments = plugin != null ? plugin.arguments : null;
                System.Nullable<bool> strictMode;
                if (arguments is IStrictModeOption)
                {
                    strictMode = ((IStrictModeOption)arguments)._strictMode;
                }
                else
                {
                    strictMode = default(System.Nullable<bool>);
                }

                zo rowOption;
                if (arguments is zo)
                {
                    rowOption = (zo)arguments;
                }
                else
                {
                    System.Nullable<System.Text.Json.JsonElement> json = default(System.Nullable<System.Text.Json.JsonElement>);
                    if (arguments != null)
                    {
                        json = arguments.option();
                    }

                    rowOption = new RowOptions(json, strictMode);
                }

                // No range check happens here, so whatever row value the options hold, including
                // zero or a negative number, goes to MultiRowLabelLayout as given.
                int rows;
                if (rowOption.row.HasValue)
                {
                    rows = rowOption.row.Value;
                }
                else
                {
                    rows = EmbeddedArrays.GetInt(2);
                }

                return new MultiRowLabelLayout(rows);
            }

            return null;
        }

        public string name
        {
            get
            {
                return nameValue;
            }

            private set
            {
                nameValue = value;
            }
        }

        public string type
        {
            get
            {
                return typeValue;
            }

            private set
            {
                typeValue = value;
            }
        }

        public double priority
        {
            get
            {
                return priorityValue;
            }

            private set
            {
                priorityValue = value;
            }
        }

        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            // Returns this instance for either of two resource-string interface names and null for
            // any other name.
            if (interfaceName == ResourceStrings.LookupString("", 58132)
                || interfaceName == ResourceStrings.LookupString("", 58925))
            {
                return this;
            }

            return null;
        }

        public static readonly TickLabelPlugin defaultPlugin = new TickLabelPlugin();
    }
}
