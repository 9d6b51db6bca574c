/*
 * Resolves data label builders registered as plugins and asks them to build label definitions for
 * a plot. A shared instance is created lazily. Each query first calls the base ResolveOptions with
 * the given plugin options and registry, then walks the resolved entries in the order returned.
 * For each entry it calls the builder's _buildDataLabelDefinition with that entry's option. One
 * query returns the first definition built, while the two overlay queries collect definitions and
 * keep only the first one seen for each label scope.
 */
using static GrapeCity.ActiveReports.Core.JS_API;
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataLabelPlugin2 : PluginModelResolver<IDataLabelDefinitionBuilder>
    {
        public const string _pluginType = "DataLabelPlugin";

        private static DataLabelPlugin2 _instance;


        /// <summary>
        /// A synchronized static method locks on the type, so concurrent first calls still create a
        /// single shared instance, and that instance starts with an empty builder list.
        /// </summary>
        [MethodImpl( MethodImplOptions.Synchronized)]
        public static DataLabelPlugin2 _builders()
        {

            if (_instance == null)
            { 
           
                _instance = new DataLabelPlugin2(new List<IDataLabelDefinitionBuilder>(),Non_Const_String_Empty__());
               
            }
           

            return _instance;


        }


        public DataLabelPlugin2(List<IDataLabelDefinitionBuilder> userBuilders, string alias) : base(userBuilders, alias)
        {
           
        }

        /// <summary>
        /// Keeps only plugin infos that are themselves data label builders; any other plugin yields
        /// null.
        /// </summary>
        protected override IDataLabelDefinitionBuilder CreateModel(IPluginInfo builder)
        {
            if(builder is IDataLabelDefinitionBuilder)
            {
                return builder as IDataLabelDefinitionBuilder;
            }
            return null;
        }

        /// <summary>
        /// Builders are tried one at a time and the first non-null definition wins, so later
        /// builders are not called once one succeeds; returns null when no builder produces a
        /// definition, including when nothing resolves.
        /// </summary>
        public IDataLabelDefinition _findDataLabelDefinition(IPlotDefinition container, DataLabelModel plotDefinition, List<IPlugin> options, PluginRegistry pluginCollection=null)
        {
            var list = ResolveOptions(options,pluginCollection);
            using (var enumerator = list.GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    var b = enumerator.Current;
                    var dataLabelDefinition = b.Item._buildDataLabelDefinition(container, plotDefinition, b.option);
                    if (dataLabelDefinition != null)
                    {
                        return dataLabelDefinition;
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Builds one definition per resolved builder with no label model, skipping entries whose
        /// queryInterface call returns null before building. Scopes are compared as strings, and
        /// when two definitions share a scope only the first is kept, so builders giving scopes A,
        /// B, A yield two definitions.
        /// </summary>
        public List<IDataLabelDefinition> _dataLabelOverlayDefinitionsByPlugin(IPlotDefinition container, List<IPlugin> options, PluginRegistry pluginCollection = null)
        {
            List<IDataLabelDefinition> dataLabelDefinitions = new List<IDataLabelDefinition>();
            List<string> scopes = new List<string>();
            var list = ResolveOptions(options, pluginCollection);
            using (var enumerator = list.GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    var current = enumerator.Current;
                    if (current.Item.queryInterface("") == null)
                    {
                        continue;
                    }
                    var id = current.Item._buildDataLabelDefinition(container, null, current.option);
                    if (id != null)
                    {
                        string scope = id._getDataLabelOption().scope;
                        if (ArrayExtensions.indexOf(scopes, scope) != -1)
                        {
                            continue;
                        }
                        ArrayExtensions.Append(dataLabelDefinitions, id);
                        ArrayExtensions.Append(scopes, scope);
                    }
                }
            }
            return dataLabelDefinitions;
        }

        /// <summary>
        /// Resolves with no explicit options, then pairs every resolved builder with every label
        /// model, builder by builder. A duplicate scope skips only that text and not the builder's
        /// remaining texts; for example, two builders that each make scope S for one text give a
        /// single definition, taken from the first builder.
        /// </summary>
        public List<IDataLabelDefinition> _dataLabelOverlayDefinitionsByText(IPlotDefinition container, List<DataLabelModel> texts, PluginRegistry pluginCollection= null)
        {
            List<IDataLabelDefinition> dataLabelDefinitions = new List<IDataLabelDefinition>();
            List<string> scopes = new List<string>();
            var list = ResolveOptions(null, pluginCollection);
            using (var enumerator = list.GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    var current = enumerator.Current;
                    using (var enumerator1 = texts.GetEnumerator())
                    {
                        while (enumerator1.MoveNext())
                        {
                            DataLabelModel text = enumerator1.Current;
                            var id = current.Item._buildDataLabelDefinition(container, text, current.option);
                            if (id != null)
                            {
                                string scope = id._getDataLabelOption().scope;
                                if (ArrayExtensions.indexOf(scopes, scope) != -1)
                                {
                                    continue;
                                }
                                ArrayExtensions.Append(dataLabelDefinitions, id);
                                ArrayExtensions.Append(scopes, scope);
                            }
                        }
                    }
                }
            }
            return dataLabelDefinitions;
        }
    }
}
