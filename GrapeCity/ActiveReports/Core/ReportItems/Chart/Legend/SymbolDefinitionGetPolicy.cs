/*
 * Looks up a legend symbol definition across an ordered list of collections, first by value and
 * then by the primary, secondary and default names in turn. Each stage scans the collections in
 * list order and stops at the first non-null result. A value match therefore beats every name
 * match, and within a stage an earlier collection beats a later one. When every stage finds
 * nothing the result is null. A synchronized accessor gives one shared instance.
 */
using GrapeCity.DataVisualization.Chart;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Runtime.CompilerServices;


    internal class SymbolDefinitionGetPolicy
    {

        private static SymbolDefinitionGetPolicy instance;

        [MethodImpl(MethodImplOptions.Synchronized)]
        public static SymbolDefinitionGetPolicy defaultSymbolDefinitionGetPolicy()
        {
            if (instance == null)
            {
                instance = new SymbolDefinitionGetPolicy();
            }

            return instance;
        }

        /// <summary>
        /// Example: if no collection matches the value, collection A lacks the primary name and
        /// collection B has it, B's definition is returned even though A has the secondary name.
        /// </summary>
        public ISymbolDefinition getSymbolDefinition(List<ISymbolDefinitionCollection> collections, ChartValue value, string primaryName, string secondaryName, string defaultName)
        {
            ISymbolDefinition definition = getSymbolDefinitionWithValue(collections, value);
            if (definition != null)
            {
                return definition;
            }

            definition = getSymbolDefinitionWithName(collections, primaryName);
            if (definition != null)
            {
                return definition;
            }

            definition = getSymbolDefinitionWithName(collections, secondaryName);
            if (definition != null)
            {
                return definition;
            }

            definition = getSymbolDefinitionWithName(collections, defaultName);
            return definition;
        }

        public ISymbolDefinition getSymbolDefinitionWithValue(List<ISymbolDefinitionCollection> collections, ChartValue value)
        {
            ISymbolDefinition definition = null;

            // An empty list gives null; a null list throws when enumeration starts.
            foreach (ISymbolDefinitionCollection collection in collections)
            {
                definition = collection.getSymbolDefinitionWithValue(value);
                if (definition != null)
                {
                    // The break keeps the first match; without it, a later collection's null
                    // result would overwrite the definition.
                    break;
                }
            }

            return definition;
        }

        public ISymbolDefinition getSymbolDefinitionWithName(List<ISymbolDefinitionCollection> collections, string name)
        {
            ISymbolDefinition definition = null;

            foreach (ISymbolDefinitionCollection collection in collections)
            {
                // The name is passed through as given, even when null; each collection decides
                // what a null name matches.
                definition = collection.getSymbolDefinitionWithName(name);
                if (definition != null)
                {
                    break;
                }
            }

            return definition;
        }
    }
}
