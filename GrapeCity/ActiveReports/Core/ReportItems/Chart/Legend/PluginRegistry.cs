using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Plug-in collection.
    /// </summary>
    internal class PluginRegistry
    {
        /// <summary>
        /// Name of a default plugin.
        /// </summary>
        public const string defaultPluginName = "Default";

        /// <summary>
        /// Default plugin collection.
        /// </summary>
        public static readonly PluginRegistry defaultPluginCollection = new PluginRegistry();




        private readonly List<IPluginOptionBinding> _pluginCollections;

        /// <summary>
        /// PluginRegistry constructor.
        /// </summary>
        public PluginRegistry()
        {
            this._pluginCollections = new List<IPluginOptionBinding>();
        }

        /// <summary>
        /// Register a plugin.
        /// </summary>
        /// <param name="plugin">It must not be undefined or null, and must have 'type' and 'name' member.</param>
        public void register(IPluginInfo plugin, bool? overlap = null)
        {
            if (plugin == null)
            {
                throw new PluginRegistryException(ErrorCode.Plugin_Did_Not_Be_Defined, new object[] { });
            }
            if (plugin.type == null)
            {
                throw new PluginRegistryException(ErrorCode.Plugin_Type_Did_Not_Be_Defined, new object[] { });
            }
            if (plugin.name == null)
            {
                throw new PluginRegistryException(ErrorCode.Plugin_Name_Did_Not_Be_Defined, new object[] { });
            }


            if (ArrayExtensions.indexOf(ArrayExtensions.Map(_pluginCollections, (x) => x._plugin), plugin) < 0)
            {
                ArrayExtensions.Append(this._pluginCollections, new PluginModel(plugin, HashHelper._toNonNullBoolean(overlap, true)));
            }
        }

        /// <summary>
        /// Unregister an existed plugin.
        /// </summary>
        /// <param name="plugin">It must not be undefined or null, and must have 'type' and 'name' member.</param>
        public void unregister(IPluginInfo plugin)
        {
            if (plugin == null)
            {
                throw new PluginRegistryException(ErrorCode.Plugin_Did_Not_Be_Defined, new object[] { });
            }



            int index = ArrayExtensions.indexOf(ArrayExtensions.Map(this._pluginCollections, (x) => x._plugin), plugin);
            if (index >= 0)
            {
                ArrayExtensions.splice(this._pluginCollections, index, 1);
            }
        }

        /// <summary>
        /// Query plugin by type and name.
        /// </summary>
        /// <param name="name">'Default' it's the name of default plugin.. </param>
        public List<IPluginInfo> plugin(string type, string name = null)
        {


            if (name == null)
            {
                name = defaultPluginName;
            }

            List<IPluginInfo> plugins = new List<IPluginInfo>();
            using (var enumerator = this._pluginCollections.GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    IPluginOptionBinding pluginModel = enumerator.Current;
                    if (pluginModel._plugin.type == type && pluginModel._plugin.name == name)
                    {
                        ArrayExtensions.Append(plugins, pluginModel._plugin);
                    }
                }
            }

            return plugins;
        }

        public List<IPluginOptionBinding> _pluginModelsFromType(string type)
        {
            List<IPluginOptionBinding> pluginModels = new List<IPluginOptionBinding>();
            using (var enumerator = this._pluginCollections.GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    IPluginOptionBinding pluginModel = enumerator.Current;
                    if (pluginModel._plugin.type == type)
                    {
                        ArrayExtensions.Append(pluginModels, pluginModel);
                    }
                }
            }
            return pluginModels;
        }
    }
}
