/*
 * Keeps the data sources a chart can use. Every added source goes into an ordered list, named ones
 * also go into a name map, and one source is tracked as the default. _getDataSource never returns
 * null: when nothing matches, it builds a fresh empty source. _getDefaultDataSource returns the
 * tracked default as is, which stays null until a source has been added.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataSourceRegistry : IDefaultDataSourceCollection, IDataSourceCollection
    {
        private IDataSource2? defaultDataSource;
        private readonly Dictionary<string, IDataSource2> dataSourceMap;
        private readonly List<IDataSource2> dataSources;

        public DataSourceRegistry()
        {
            dataSourceMap = new Dictionary<string, IDataSource2>();
            dataSources = new List<IDataSource2>();
        }

        /// <summary>
        /// Each call builds a new factory from new parts, so every empty fallback source below gets
        /// its own builder.
        /// </summary>
        private IDataSourceBuilder CreateDataSourceBuilder()
        {
            return new DataSourceFactory(
                new AggregateEvaluator(),
                new PropertyFilter(),
                new PropertyFilter(),
                new FallbackDateParser(
                    new List<string>(),
                    new DateParser()
                )
            );
        }

        public IDataSource2 _getDefaultDataSource()
        {
            return defaultDataSource;
        }

        public List<IDataSource2> _getDataSources()
        {
            return dataSources;
        }

        /// <summary>
        /// A non-blank name is looked up in the map only and never falls back to the default, while
        /// a null or blank name returns the default. A miss in either case creates a new empty
        /// source that is not stored, so repeated misses return different objects.
        /// </summary>
        public IDataSource2 _getDataSource(string name)
        {
            if (name != null && !HashHelper._isNullOrWhiteSpace(name))
            {
                if (DictionaryExtensions.get(dataSourceMap, name) == null)
                {
                    return new DataSource(
                        CreateDataSourceBuilder(),
                        new DataSchemaBuilder()._buildEmptyDataSchema(),
                        new List<object?>(),
                        null
                    );
                }

                return DictionaryExtensions.get(dataSourceMap, name);
            }

            if (defaultDataSource == null)
            {
                return new DataSource(
                    CreateDataSourceBuilder(),
                    new DataSchemaBuilder()._buildEmptyDataSchema(),
                    new List<object?>(),
                    null
                );
            }

            return defaultDataSource;
        }

        /// <summary>
        /// A named source is mapped only if its name is new. A later source with a taken name
        /// cannot be reached by name, though it is still appended to the list. The first named
        /// source becomes the default only when there is none yet.
        /// </summary>
        public void _add(IDataSource2 dataSource)
        {
            string name = dataSource._schema._name;

            if (name != null && !HashHelper._isNullOrWhiteSpace(name))
            {
                if (DictionaryExtensions.get(dataSourceMap, name) == null)
                {
                    if (defaultDataSource == null)
                    {
                        defaultDataSource = dataSource;
                    }

                    DictionaryExtensions.set(dataSourceMap, name, dataSource);
                }
            }
            else
            {
                // An unnamed source takes the default over from a named one, but it does not
                // displace an earlier unnamed default.
                if (defaultDataSource == null || !HashHelper._isNullOrWhiteSpace(defaultDataSource._schema._name))
                {
                    defaultDataSource = dataSource;
                }
            }

            ArrayExtensions.Append(dataSources, new IDataSource2[] { dataSource });
        }
    }
}
