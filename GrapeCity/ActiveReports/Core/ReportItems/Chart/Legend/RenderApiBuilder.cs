/*
 * Keeps one process-wide resolver of render API builders for plugin type "RenderApi". It turns an
 * API name into a render API by asking each resolved builder in turn.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// The built-in renderApi builders for ActiveReports Chart library.
    /// </summary>
    internal class RenderApiBuilder : PluginModelResolver<IRenderApiBuilder>
    {
        private static RenderApiBuilder _instance;

        public const string _pluginType = "RenderApi";

        /// <summary>
        /// Singleton method. Gets the instance of built-in render API builders.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static RenderApiBuilder _buildInRenderApiBuilders()
        {
            // The Synchronized attribute locks the method, so concurrent first calls still create
            // one instance, which starts with an empty builder list.
            if (_instance == null)
                _instance = new RenderApiBuilder(new List<IRenderApiBuilder>(), _pluginType);
            return _instance;
        }

        public RenderApiBuilder(List<IRenderApiBuilder> list, string t) : base(list, t)
        {
        }

        protected override IRenderApiBuilder CreateModel(IPluginInfo plugin)
        {
            // A plugin that is not an IRenderApiBuilder gives null.
            if (plugin is IRenderApiBuilder) return plugin as IRenderApiBuilder;
            return null;
        }

        public IRenderApi renderApi(string api, List<IPlugin> apiList = null, PluginRegistry apiOption = null)
        {
            // Builders are asked in the order ResolveOptions yields them; the first non-null
            // result wins, and null means no builder could build the API.
            foreach (var p in ResolveOptions(apiList, apiOption))
            {
                IRenderApi drawapi = p.Item.buildRenderApi(api, p.option);
                if (drawapi != null) return drawapi;
            }

            return null;
        }
    }
}
