/*
 * Resolves aggregator builder plugins into IAggregator2 instances. A single shared resolver starts
 * with an empty builder list. _buildAggregator asks each option from the base ResolveOptions in
 * turn and returns the first non-null aggregator.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class AggregatorBuilders : PluginModelResolver<IAggregatorBuilder> {
        private static AggregatorBuilders instance;
        public const string _pluginType = "Aggregator";			

        /// <summary>
        /// Synchronized on a static method locks on the type, so concurrent first calls still
        /// create only one instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
		public static AggregatorBuilders _buildInAggregatorBuilders() {
            if (instance == null) {
                instance = new AggregatorBuilders(new List<IAggregatorBuilder>(), "build-in-aggregator-builders");
            }
            return instance;
        }

		public AggregatorBuilders(List<IAggregatorBuilder> builders, string name) : base(builders, name) {

		}

		protected override IAggregatorBuilder CreateModel(IPluginInfo plugin) {
            if (plugin is IAggregatorBuilder) {
                return plugin as IAggregatorBuilder;
            }

            return null;
        }
								
		public IAggregator2 _buildAggregator(List<IPlugin> plugins, PluginRegistry registry) {
            foreach (var option in ResolveOptions(plugins, registry)) {
                var aggregator = option.Item._buildAggregator();
                // A null result means that builder declined, so the next option is tried. Null is
                // returned when every option declines or none exist.
                if (aggregator != null) {
                    return aggregator;
                }
            }

            return null;
        }
	}
}
