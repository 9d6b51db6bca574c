/*
 * Keeps one lazily created, shared registry of waterfall overlay builders, seeded with a
 * WaterfallOverlayBuilder, and asks the resolved builders in turn for an overlay definition.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Rendering;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class WaterfallBuilderRegistry : PluginModelResolver<fir>
    {
        private static WaterfallBuilderRegistry instance;

        public const string _pluginType = "Waterfall";

        /// <summary>
        /// Synchronized, so concurrent first calls create only one instance; the plugin type passed
        /// in comes from a resource lookup, not from _pluginType.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static WaterfallBuilderRegistry _builders()
        {
            if ((instance == null ? 0 : 1) == 0) {
                instance = new WaterfallBuilderRegistry(new List<fir>(){new WaterfallOverlayBuilder()}, ResourceStrings.LookupString("", 63652));
            }
            return instance;
        }

        public WaterfallBuilderRegistry(List<fir> builders, string pluginType) : base(builders, pluginType)
        {
        }

        /// <summary>
        /// Accepts plugin info only when it already implements fir; anything else yields null.
        /// </summary>
        protected override fir CreateModel(IPluginInfo info)
        {
            int c;
            if (info is fir) {
                c = 0;
            } else {
                c = 1;
            }
            if (c == 0) {
                return info as fir;
            }
            return null;
        }

        /// <summary>
        /// Builders are tried in the order ResolveOptions gives them; the first non-null overlay
        /// wins, and null means none applied.
        /// </summary>
        public IOverlayDefinition _waterfall(IPlotDefinition definition, List<IPlugin> plugins, PluginRegistry registry)
        {
            foreach (OrderedOption<fir> option in ResolveOptions(plugins, registry)) {
                IOverlayDefinition overlay = option.Item._buildWaterfallOverlayDefinition(definition);
                if (overlay != null) {
                    return overlay;
                }
            }
            return null;
        }
    }
}
