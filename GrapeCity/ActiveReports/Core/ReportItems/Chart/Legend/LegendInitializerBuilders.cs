/*
 * Finds the object that initializes a legend. A shared instance is created on first request, with
 * a LegendInitializerFactory as its only built-in provider. _findLegendInitializer asks each
 * resolved provider in turn and returns the first non-null initializer. Unlike the data-points
 * resolver it has no fallback, so the result is null when no provider answers.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendInitializerBuilders : PluginModelResolver<ILegendInitializerProvider>
    {
        public const string _pluginType = "LegendInitializerBuilder";

        private static LegendInitializerBuilders _default;

        /// <summary>
        /// Synchronized so that concurrent first calls create only one shared instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static LegendInitializerBuilders _buildInLegnedInitializerBuilders()
        {
            if (_default == null)
            {
                _default = new LegendInitializerBuilders(new List<ILegendInitializerProvider> { new LegendInitializerFactory() }, _pluginType);
            }

            return _default;
        }

        public LegendInitializerBuilders(List<ILegendInitializerProvider> builderHolders, string pluginType) : base(builderHolders, pluginType)
        {
        }

        /// <summary>
        /// Objects of any other type resolve to null.
        /// </summary>
        protected override ILegendInitializerProvider CreateModel(IPluginInfo obj)
        {
            if (obj is ILegendInitializerProvider)
            {
                return obj as ILegendInitializerProvider;
            }

            return null;
        }

        public ILegendInitializer _findLegendInitializer(ILegend item, List<IPlugin> pluginDefinitions, PluginRegistry pluginCollection)
        {
            var plugins = ResolveOptions(pluginDefinitions, pluginCollection);
            foreach (var plugin in plugins)
            {
                var initializer = plugin.Item._buildLegendInitializer(item);
                if (initializer != null)
                {
                    return initializer;
                }
            }

            // Null here means no provider could initialize this legend, so callers must handle it.
            return null;
        }
    }
}
