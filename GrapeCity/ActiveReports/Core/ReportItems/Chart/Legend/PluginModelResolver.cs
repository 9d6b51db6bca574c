/*
 * Base class for building a ranked list of plugin-created models of one type. A subclass supplies
 * a starting collection and a type name at construction and implements CreateModel. ResolveOptions
 * filters the requested plugins to that type, adds models created from the given registry and then
 * from the default registry, and ranks every model. Higher priority comes first, then models
 * matched to an earlier requested plugin, then earlier position. A copy of the stored collection
 * is extended on each call.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{ 
    internal abstract class PluginModelResolver<T0> where T0 :
        IInterfaceQueryable
    {
        /// <summary>
        /// Starting models; each resolution copies this list before adding to it.
        /// </summary>
        private readonly List<T0> _collection;

        /// <summary>
        /// Type name that requested candidates and registry entries must equal exactly to take
        /// part.
        /// </summary>
        private readonly string _member;

        public PluginModelResolver(List<T0> a_collection, string a_member)
        {
            _collection = a_collection;
            _member     = a_member;
        }

        protected abstract T0 CreateModel(IPluginInfo a_plugin);

        protected List<OrderedOption<T0>> ResolveOptions(List<IPlugin> a_candidates, PluginRegistry a_this = null)
        {
            // a_this may be null, in which case only the default registry contributes new models.
            return _classifyCandidate(this._collection, a_this, a_candidates, this._member);
        }

        protected IChartOption GetArguments(IPlugin a_candidate)
        {
            // A null candidate yields null arguments instead of throwing.
            if (a_candidate != null)
            {
                return a_candidate.arguments;
            }
            return null;
        }

        /// <summary>
        /// @param a_candidates 
        /// </summary>
        /// <returns></returns>
        private List<OrderedOption<T0>> _classifyCandidate(
            List<T0> a_collection,
            PluginRegistry a_this,
            List<IPlugin> a_candidates,
            string strTypeOfCoreModel
        )
        {
            // Stays empty when a_candidates is null, so no model is matched and each plugin model
            // gets option index 4.
            var filteredCandidates = new List<IPlugin>();
            // Copying keeps the Add calls below from growing the instance's collection across
            // calls.
            a_collection = new List<T0>(a_collection);
            if (a_candidates != null)
            {
                // Null entries are dropped, and the type must equal the core model name exactly.
                filteredCandidates = a_candidates.FindAll(
                    b => { return (b != null) ? b.type == strTypeOfCoreModel : false; });
            }

            // Entries in this list line up with filteredCandidates; a null or empty name is
            // replaced by a looked-up resource string before registry entries are compared with
            // it.
            var coreModelNames =
                filteredCandidates.ConvertAll(b => (b.name != null && b.name != "") ? b.name : ResourceStrings.LookupString("", 57889));

            // Registry-created models are appended only if IndexOf finds no equal model already
            // present, so a model is not listed twice.
            foreach (var creation in _parsePluginToBeCreatedNew(a_this, strTypeOfCoreModel, coreModelNames))
            {
                if (a_collection.IndexOf(creation) < 0)
                    a_collection.Add(creation);
            }

            foreach (var creation in _parsePluginToBeCreatedNew(PluginRegistry.defaultPluginCollection, strTypeOfCoreModel, coreModelNames))
            {
                if (a_collection.IndexOf(creation) < 0)
                    a_collection.Add(creation);
            }

            var parsedCandidate = new List<OrderedOption<T0>>();
            // i is the position in the extended list and serves as the last tie-breaker in the
            // sort.
            for (var i = 0; i < a_collection.Count; ++i)
            {
                var curModel = a_collection[i];
                if (curModel is IPluginInfo curNode)
                {
                    var priority = curNode.priority;
                    var doesFoundDesignated = false;

                    // j is the position of the first requested candidate with the same name; that
                    // candidate's plugin is attached and the search stops.
                    for (var j = 0; j < filteredCandidates.Count; ++j)
                    {
                        if (filteredCandidates[j].name == curNode.name)
                        {
                            parsedCandidate.Add(new OrderedOption<T0>(
                                    curModel,
                                    i,
                                    priority,
                                    j,
                                    filteredCandidates[j]
                            ));
                            doesFoundDesignated = true;
                            break;
                        }
                    }
                    // An unmatched plugin model keeps its own priority but gets option index 4 and
                    // no plugin, placing it after models of equal priority matched at positions 0
                    // to 3.
                    if (!doesFoundDesignated)
                    {
                        parsedCandidate.Add(new OrderedOption<T0>(
                                   curModel,
                                   i,
                                   priority,
                                   0x4,
                                   null
                        ));
                    }
                } else
                {
                    // A model that is not an IPluginInfo gets 4 for both priority and option
                    // index.
                    parsedCandidate.Add(new OrderedOption<T0>(
                        curModel,
                        i,
                        0x4,
                        0x4,
                        null
                    ));
                }
            }

            // Example: A (priority 1, unmatched, index 0), B (priority 1, matched at j = 0, index
            // 2) and C (priority 2) sort as C, B, A, since priority is compared descending, then
            // option index ascending.
            Func<OrderedOption<T0>, OrderedOption<T0>, double> comparer =
                (a, b) =>
                {
                    if (a.priority != b.priority)
                    {
                        return b.priority - a.priority;
                    }

                    if (a.optionIndex != b.optionIndex)
                    {
                        return a.optionIndex - b.optionIndex;
                    }

                    return a.index - b.index;
                };
            // The list is ranked with the comparer by ArrayExtensions.SortWith and then returned.
            ArrayExtensions.SortWith(parsedCandidate, comparer);

            return parsedCandidate;
        }

        /// <summary>
        /// determine is new core model created
        /// </summary>
        /// <param name="a_this"></param>
        /// <returns></returns>
        private List<T0> _parsePluginToBeCreatedNew(
            PluginRegistry a_this,
            string strTypeOfName,
            List<string> strOrderedDefault
        )
        {
            T0 pModel;
            var answer = new List<T0>();

            // A null registry contributes no models.
            if (a_this == null)
            {
                return answer;    // empty
            }

            foreach (var pPluginModel in a_this._pluginModelsFromType(strTypeOfName))
            {
                // Entries flagged _withoutOption are always created; other entries are created
                // only when a requested candidate names their plugin.
                if (!pPluginModel._withoutOption
                    && strOrderedDefault.IndexOf(pPluginModel._plugin.name) < 0)
                {
                    continue;
                }
                // CreateModel may return null, and such entries are skipped.
                pModel = CreateModel(pPluginModel._plugin);
                if (pModel != null)
                {
                    answer.Add(pModel);
                }
            }

            return answer;
        }
    }
}
