/*
 * Chooses a plot layout for a Cartesian plot view by trying layout builders in resolved order
 * until one of them returns a layout. A lazily created shared instance holds two built-in
 * builders, point-stack first and Cartesian second, registered under "@plot-layout". Plugins can
 * add candidates through the base resolver's CreateModel hook, which accepts only plugins that
 * themselves implement IPlotLayoutBuilder and returns null for the rest.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianPlotLayoutBuilders : PluginModelResolver<IPlotLayoutBuilder>
    {
        private static CartesianPlotLayoutBuilders instance;
        public const string _pluginType = "PlotLayout";

        /// <summary>
        /// Synchronized makes the null check and the creation one step, so concurrent first callers
        /// share a single instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static CartesianPlotLayoutBuilders defaultBuildInCartesianPlotLayoutBuilders()
        {
            if (instance == null)
            {
                instance = new CartesianPlotLayoutBuilders(new List<IPlotLayoutBuilder> { new PointStackLayout(), new CartesianPlotLayout() }, "@plot-layout");
            }
        
            return instance;
        }

        public CartesianPlotLayoutBuilders(List<IPlotLayoutBuilder> builders, string pluginType) : base(builders, pluginType)
        {
        }

        protected override IPlotLayoutBuilder CreateModel(IPluginInfo plugin)
        {
            if (plugin is IPlotLayoutBuilder)
            {
                return (IPlotLayoutBuilder)plugin;
            }

            return null;
        }
        
        /// <summary>
        /// Returns the first non-null layout in the order ResolveOptions yields, or null when every
        /// builder declines.
        /// </summary>
        public IPlotLayout _cartesianPlotLayout(CartesianPlotView3 view, List<IPlugin> plugins, PluginRegistry registry = null)
        {
            foreach (OrderedOption<IPlotLayoutBuilder> option in ResolveOptions(plugins, registry))
            {
                IPlotLayout layout = option.Item.buildPlotLayout(view, plugins);
                if (layout != null)
                {
                    return layout;
                }
            }

            return null;
        }
    }
}
