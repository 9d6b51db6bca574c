/*
 * Resolves data source builder plugins into data source definitions for a data set. A lazily
 * created shared resolver starts with no builders. _buildDataSourceDefinition asks each option
 * from ResolveOptions in turn and returns the first non-null definition. It returns null when
 * every option declines or none exist.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class DataSourceDefinitionBuilders : PluginModelResolver<IDataSourceBuilder2> {
        private static DataSourceDefinitionBuilders instance;
        public const string _pluginType = "DataSource";			

        /// <summary>
        /// Synchronized locks on the type, so only one shared resolver is ever created even under
        /// concurrent first calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
		public static DataSourceDefinitionBuilders _buildInDataSourceDefinitionBuilders() {
            if (instance == null) {
                instance = new DataSourceDefinitionBuilders(new List<IDataSourceBuilder2>(), "build-in-data-source-definition-builders");
            }
            return instance;
        }

		public DataSourceDefinitionBuilders(List<IDataSourceBuilder2> builders, string name) : base(builders, name) {

		}

		/// <summary>
		/// Plugins that do not implement IDataSourceBuilder2 map to null.
		/// </summary>
		protected override IDataSourceBuilder2 CreateModel(IPluginInfo plugin) {
            if (plugin is IDataSourceBuilder2) {
                return plugin as IDataSourceBuilder2;
            }

            return null;
        }
								
		/// <summary>
		/// Here registry defaults to null, so callers may omit it. The builders are
		/// IDataSourceBuilder2, but the value returned is typed as IDataSourceBuilder.
		/// </summary>
		public IDataSourceBuilder _buildDataSourceDefinition(IDataSet dataSet, List<IPlugin> plugins, PluginRegistry registry = null) {
            foreach (var option in ResolveOptions(plugins, registry)) {
                var definition = option.Item._buildDataSourceDefinition(dataSet);
                if (definition != null) {
                    return definition;
                }
            }

            return null;
        }
	}
}
