/*
 * Plugin that supplies MirroredAxisLayoutPolicy for cartesian coordinate system views. The policy
 * is built only for a view that also supports ICartesianAxesTraversal, reports the layout type
 * used by CartesianCoordinateSystemView2 and has a definition of type CategoryXy; every other view
 * gets null. The plugin's arguments become the policy's padding option, either directly or wrapped
 * in a qt.
 */
using GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianPlugin : ICoordinateSystemViewLayoutPolicyProvider, IInterfaceQueryable, IPluginInfo
    {
        /// <summary>
        /// Shared instance; the constructor gives every instance the same fixed name, type and
        /// priority.
        /// </summary>
        public static readonly CartesianPlugin _defaultPlugin = new CartesianPlugin();

        public CartesianPlugin()
        {
            name = "MirrorCartesianXyCoordinateSystemViewLayout";
            type = "MirrorCartesianXy";
            // The priority is a stored constant read from EmbeddedArrays, and type matches
            // MirrorXyCoordinateSystem._type.
            priority = EmbeddedArrays.GetDouble(41);
        }

        public ICoordinateSystemLayoutPolicy _buildCoordinateSystemViewLayoutPolicy(ICoordinateSystemView view, IPlugin plugin)
        {
            if (view is ICartesianCoordinateSystemView)
            {
                if (view is ICartesianAxesTraversal)
                {
                    ICartesianAxesTraversal cartesianView = view as ICartesianAxesTraversal;
                    if (cartesianView._getLayoutType() == "SwingXy")
                    {
                        if (cartesianView._getDefinition()._getType() == "CategoryXy")
                        {
                            IChartOption arguments = (plugin != null) ? plugin.arguments : null;
                            bool? strictMode = null;
                            if (arguments is IStrictModeOption)
                            {
                                strictMode = ((IStrictModeOption)arguments)._strictMode;
                            }
                            // Arguments that already implement IPaddedItem are used as they are.
                            // Otherwise a qt is built from their option() JSON, or from none when
                            // there are no arguments, plus the strict-mode flag when the arguments
                            // expose one.
                            IPaddedItem option = null;
                            if (!(arguments is IPaddedItem))
                            {
                                option = new qt(arguments != null ? arguments.option() : default(System.Text.Json.JsonElement?), strictMode);
                            }
                            else
                            {
                                option = (IPaddedItem)arguments;
                            }
                            return new MirroredAxisLayoutPolicy(option);
                        }
                    }
                }
            }
            return null;
        }

        public string name {
            get;
            private set;
        }

        public string type {
            get;
            private set;
        }

        public double priority {
            get;
            private set;
        }

        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            // Either of two interface names returns the plugin itself, and anything else returns
            // null.
            if (interfaceName == "GrapeCity.DataVisualization.Charts.ICoordinateSystemViewLayoutPluginFactory" || interfaceName == "GrapeCity.DataVisualization.Charts.ICoordinateSystemViewLayoutPluginFactory3")
            {
                return this;
            }
            return null;
        }
    }
}
