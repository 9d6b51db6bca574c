/*
 * Merges chart legends: it takes a list of legend models and joins compatible entries into
 * combined models such as symbol, series, linear-scale and data-point collections. Most merge
 * paths first require matching plot definitions, checking the data schema, color iterator and
 * value-color provider, and in some paths also the plot type, plot config options and the
 * definition's own merge test. CombineLegendItems and WrapLegendItemsByType work on the list that
 * slice returns, while GroupMergeableItems and GroupMergeableDefinitions remove absorbed entries
 * from the list they are given and return a new result list. Subclasses supply the merge entry
 * point and policy construction, and queryInterface exposes the instance under two interface
 * names.
 */
using System.Collections.Generic;
using System;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Abstract base that serves as its own merge policy and gives concrete mergers shared grouping
    /// passes and comparison helpers.
    /// </summary>
    internal abstract class LegendMergerBase : ILegendMergePolicyProvider, IInterfaceQueryable, ILegendMergePolicy
    {
        /// <summary>
        /// Implemented by subclasses to choose the merge policy for the given legends.
        /// </summary>
        public abstract ILegendMergePolicy _buildLegendMergePolicy(List<ILegend> forMerge);
        /// <summary>
        /// Implemented by subclasses to run the actual merge, presumably by combining the protected
        /// passes below with the pick policy.
        /// </summary>
        public abstract List<ILegend> _merge(List<ILegend> forMerges, ILegendOptionPickPolicy mechanism);

        /// <summary>
        /// Pairs a color legend with a size legend from the same plot definition into one
        /// SymbolLegendModel.
        /// </summary>
        protected List<ILegend> CombineLegendItems(List<ILegend> pA)
        {
            int mergeIndex;
            // The loop reads and rewrites the list returned by slice, not pA.
            List<ILegend> list = ArrayExtensions.slice(pA);
            for (int i = 0; i < list.Count; i++)
            {
                ILegend source = list[i];
                // The partner must pass the general merge check, host a definition, be an itemized
                // data model, and share the very same plot definition object as source. Of the
                // two, one must be Color and the other Size, in either order.
                mergeIndex = HashHelper._findIndex<ILegend>(list, delegate (ILegend toMerge)
                {
                    if (!CanMergeLegends(source, toMerge))
                        return false;

                    if (source is ILegendDefinitionHost && toMerge is ILegendDefinitionHost)
                    {
                        if (source is IItemizedLegendDataModel && toMerge is IItemizedLegendDataModel)
                        {
                            if (AreSameReference(source._getDefinition()._getPlotDefinition(), toMerge._getDefinition()._getPlotDefinition()))
                            {
                                if (LegendHelper._isType(source, LegendType.Color) && LegendHelper._isType(toMerge, LegendType.Size))
                                    return true;
                                if (LegendHelper._isType(source, LegendType.Size))
                                    return LegendHelper._isType(toMerge, LegendType.Color);
                                return false;
                            }
                        }
                    }
                    return false;
                });

                // _findIndex returns -1 when no item matches, and the entry is then left as it is.
                if (mergeIndex != -1)
                {
                    // The merged model takes the source's slot and the partner is removed. Because
                    // i still advances, the new model is not tested again in this pass.
                    list[i] = new SymbolLegendModel(source, list[mergeIndex]);
                    ArrayExtensions.splice(list, mergeIndex, 1, Array.Empty<ILegend>());
                }
            }
            return list;
        }

        /// <summary>
        /// Folds every legend that has the same type flags, and passes the general merge check,
        /// into one wrapper model chosen by the kind of the first legend.
        /// </summary>
        protected List<ILegend> WrapLegendItemsByType(List<ILegend> pA)
        {
            int mergeIndex;
            int i = 0;
            List<ILegend> list = ArrayExtensions.slice(pA);
            for (; i < list.Count;)
            {
                ILegend source = list[i];
                mergeIndex = HashHelper._findIndex<ILegend>(list, delegate (ILegend toMerge)
                {
                    // The self-check matters here because equal flags would otherwise let an item
                    // match itself.
                    if (source == toMerge)
                        return false;
                    if (!CanMergeLegends(source, toMerge))
                        return false;
                    return GetLegendTypeFlags(source) == GetLegendTypeFlags(toMerge);
                });

                // i only advances when no partner is left. After a merge the same slot is tried
                // again, so several matching legends collapse into one nested wrapper.
                if (mergeIndex == -1)
                {
                    i++;
                    continue;
                }

                // Already-wrapped kinds are accepted as sources, so a wrapper produced earlier in
                // the loop can absorb further partners.
                if (source is ChartLegendSource || source is SeriesCollection)
                {
                    list[i] = new SeriesCollection(source, list[mergeIndex]);
                }
                else if (source is ColorPlotLegendItem || source is LegendDataModelBase)
                {
                    list[i] = new LegendDataModelBase(source, list[mergeIndex]);
                }
                else if (source is SymbolIteratorLegendItem || source is SymbolLegendModel)
                {
                    list[i] = new SymbolLegendModel(source, list[mergeIndex]);
                }

                ArrayExtensions.splice(list, mergeIndex, 1, Array.Empty<ILegend>());
            }
            return list;
        }

        /// <summary>
        /// All six checks must pass. The definition-level _canMergeWith runs first, and each later
        /// plot-definition comparison runs only if the earlier ones succeeded.
        /// </summary>
        bool CanMergeLegends(ILegend a, ILegend b)
        {
            ILegendItem aDef = a._getDefinition();
            ILegendItem bDef = b._getDefinition();

            if (aDef._canMergeWith(bDef))
                if (HaveEqualDataSchemas(aDef._getPlotDefinition(), bDef._getPlotDefinition()))
                    if (HaveSameType(aDef._getPlotDefinition(), bDef._getPlotDefinition()))
                        if (HaveEqualPlotConfigOptions(aDef._getPlotDefinition(), bDef._getPlotDefinition()))
                            if (HaveEqualColorIterators(aDef._getPlotDefinition(), bDef._getPlotDefinition()))
                                if (HaveEqualValueColorProviders(aDef._getPlotDefinition(), bDef._getPlotDefinition()))
                                    return true;

            return false;
        }

        /// <summary>
        /// For each remaining item, scans the later items and accumulates every compatible color
        /// legend into one LinearScaleLegendModel. Unlike CanMergeLegends, this path does not
        /// compare plot type or plot config options.
        /// </summary>
        protected List<ILegend> GroupMergeableItems(List<ILegend> pA)
        {
            List<ILegend> list = new List<ILegend>();
            for (int i = 0; i < pA.Count; i++)
            {
                int l = i + 1;
                LinearScaleLegendModel toB = null;
                while (l < pA.Count)
                {
                    // Once a merge has happened, later candidates are compared against the
                    // accumulated model's definition rather than the original item.
                    ILegend source = (toB != null) ? toB : pA[i];
                    ILegend toMerge = pA[l];
                    ILegendItem source_Def = source._getDefinition();
                    ILegendItem toMerge_Def = toMerge._getDefinition();

                    if (source is IColorLegendDataModel && toMerge is IColorLegendDataModel)
                        if (source_Def._canMergeWith(toMerge_Def))
                            if (HaveEqualDataSchemas(source_Def._getPlotDefinition(), toMerge_Def._getPlotDefinition()))
                                if (HaveEqualColorIterators(source_Def._getPlotDefinition(), toMerge_Def._getPlotDefinition()))
                                    if (HaveEqualValueColorProviders(source_Def._getPlotDefinition(), toMerge_Def._getPlotDefinition()))
                                    {
                                        toB = new LinearScaleLegendModel(source, toMerge);
                                        // The absorbed item is removed from pA itself. l is not
                                        // incremented, because the next candidate moves into
                                        // position l. Example: [A,B,C] with A and C compatible
                                        // gives pA [A,B] and a result of [LSM(A,C), B].
                                        ArrayExtensions.splice(pA, l, 1, Array.Empty<ILegend>());
                                        continue;
                                    }
                    l++;
                }
                // When nothing merged, the original item is passed through unchanged.
                ArrayExtensions.Append(list, new ILegend[] { toB != null ? toB : pA[i] });
            }
            return list;
        }

        /// <summary>
        /// Builds a bit mask from the legend types of a single definition host or of all overlay
        /// definitions. Only equal masks are wrapped together. Color gives 1, Shape 2, Size 19,
        /// BackgroundColor 30 and Overlay 31. For example, an overlay of Color and Shape
        /// definitions yields 3, so it does not match a plain Color legend.
        /// </summary>
        int GetLegendTypeFlags(ILegend a)
        {
            int can_merge_num = 0;
            List<LegendType> legends = new List<LegendType>();
            // The host branch wins when a legend implements both interfaces. Legends implementing
            // neither, and types not listed in the switch, contribute 0.
            if (a is ILegendDefinitionHost)
            {
                ArrayExtensions.Append(legends, new LegendType[] { (a as ILegendDefinitionHost)._getDefinition()._legendType });
            }
            else if (a is IOverlayLegendDefinitions)
            {
                var _define = (a as IOverlayLegendDefinitions)._definitions;
                var definitions = ArrayExtensions.Map(_define, definition => definition._legendType);
                ArrayExtensions.Append(legends, ArrayExtensions.toArray(definitions));
            }

            foreach (LegendType type in legends)
            {
                switch (type)
                {
                    case LegendType.Color:
                        can_merge_num |= 1; break;
                    case LegendType.Shape:
                        can_merge_num |= 2; break;
                    case LegendType.Size:
                        can_merge_num |= 16 | 2 | 1; break;
                    case LegendType.BackgroundColor:
                        can_merge_num |= 16 | 8 | 4 | 2; break;
                    case LegendType.Overlay:
                        can_merge_num |= 16 | 8 | 4 | 2 | 1; break;
                }
            }
            return can_merge_num;
        }

        /// <summary>
        /// Compares object identity only, as CombineLegendItems needs the exact same plot
        /// definition.
        /// </summary>
        protected bool AreSameReference(IPlotDefinition a, IPlotDefinition b)
        {
            return a == b;
        }
        bool HaveEqualDataSchemas(IPlotDefinition a, IPlotDefinition b)
        {
            return a._dataSchema.equalsWith(b._dataSchema);
        }
        protected bool HaveSameType(IPlotDefinition a, IPlotDefinition b)
        {
            return a._getType() == b._getType();
        }
        protected bool HaveEqualPlotConfigOptions(IPlotDefinition a, IPlotDefinition b)
        {
            // The comparer is taken from a's symbol view builder alone and applied to both option
            // sets.
            return a._legendSymbolViewBuilder._plotConfigOptionUsageEqualityComparer._equalsWith(a._plotConfigOption, b._plotConfigOption);
        }
        protected bool HaveEqualColorIterators(IPlotDefinition a, IPlotDefinition b)
        {
            IColorIterator aColorIterator = a._getColorIterator();
            IColorIterator bColorIterator = b._getColorIterator();
            // Covers both-null as equal. After that, a single null is unequal and the iterator's
            // own comparison is never reached with null.
            if (aColorIterator == bColorIterator)
                return true;
            if (aColorIterator == null || bColorIterator == null)
                return false;
            return aColorIterator._equalsWith(bColorIterator);
        }
        protected bool HaveEqualValueColorProviders(IPlotDefinition a, IPlotDefinition b)
        {
            IValueColorProvider aValueColorProvider = a._valueColorProvider;
            IValueColorProvider bValueColorProvider = b._valueColorProvider;
            // Identical references, including two nulls, short-circuit. Any other pair is judged
            // by the shared comparer.
            if (aValueColorProvider == bValueColorProvider)
                return true;
            return ValueColorProviderComparer._valueColorProviderEqualityComparer._equalsWith(aValueColorProvider, bValueColorProvider);
        }

        /// <summary>
        /// Same accumulate-and-remove scheme as GroupMergeableItems, producing DataPointCollection
        /// models. Here all five plot comparisons are required and the legends must share value
        /// encodings, but the definition's _canMergeWith is not consulted.
        /// </summary>
        protected List<ILegend> GroupMergeableDefinitions(List<ILegend> pA)
        {
            List<ILegend> list = new List<ILegend>();
            for (int i = 0; i < pA.Count; i++)
            {
                int l = i + 1;
                DataPointCollection toB = null;
                while (l < pA.Count)
                {
                    ILegend source = (toB != null) ? toB : pA[i];
                    ILegend toMerge = pA[l];

                    IPlotDefinition aDef = source._getDefinition()._getPlotDefinition();
                    IPlotDefinition bDef = toMerge._getDefinition()._getPlotDefinition();

                    if (HaveSameType(aDef, bDef) && HaveEqualDataSchemas(aDef, bDef) && HaveEqualColorIterators(aDef, bDef) && HaveEqualValueColorProviders(aDef, bDef) && HaveEqualPlotConfigOptions(aDef, bDef))
                    {
                        if (HaveOverlappingDefinitions(source, toMerge))
                        {
                            toB = new DataPointCollection(source, toMerge);
                            // As in GroupMergeableItems, pA shrinks in place and l stays put to
                            // examine the item that shifted into position l.
                            ArrayExtensions.splice(pA, l, 1, Array.Empty<ILegend>());
                            continue;
                        }
                    }
                    l++;
                }

                ArrayExtensions.Append(list, new ILegend[] { toB != null ? toB : pA[i] });
            }
            return list;
        }

        /// <summary>
        /// Only Cartesian legend sources and data-point collections can overlap, and any other kind
        /// on either side yields false. A collection contributes all of its definitions, and one
        /// overlapping pair across the two sides is enough.
        /// </summary>
        bool HaveOverlappingDefinitions(ILegend a, ILegend b)
        {
            var aDefinitions = new List<ILegendItem>();
            if (a is CartesianLegendSource)
                ArrayExtensions.Append(aDefinitions, new ILegendItem[] { (a as CartesianLegendSource)._getDefinition() });
            else if (a is DataPointCollection)
                ArrayExtensions.Append(aDefinitions, ArrayExtensions.toArray((a as DataPointCollection)._definitions));
            else return false;

            var bDefinitions = new List<ILegendItem>();
            if (b is CartesianLegendSource)
                ArrayExtensions.Append(bDefinitions, new ILegendItem[] { (b as CartesianLegendSource)._getDefinition() });
            else if (b is DataPointCollection)
                ArrayExtensions.Append(bDefinitions, ArrayExtensions.toArray((b as DataPointCollection)._definitions));
            else return false;

            foreach (ILegendItem aDef in aDefinitions)
            {
                foreach (ILegendItem bDef in bDefinitions)
                {
                    if (HaveOverlappingValueEncodings(aDef, bDef))
                    {
                        return true;
                    }
                }
            }
            return false;
        }

        /// <summary>
        /// Two value definitions overlap when they share at least one value encoding identifier
        /// and, in addition, either both have no data field definitions or at least one pair of
        /// data fields is equal. If only one side has data fields, the result is false. Non-value
        /// definitions never overlap.
        /// </summary>
        bool HaveOverlappingValueEncodings(ILegendItem a, ILegendItem b)
        {
            if (a is ILegendValuesDefinition && b is ILegendValuesDefinition)
            {
                ILegendValuesDefinition aDef = a as ILegendValuesDefinition;
                ILegendValuesDefinition bDef = b as ILegendValuesDefinition;
                bool has = false;
                foreach (var aField in aDef._getValuesNameLegendEncodingDefinition()._valueEncodingDefinitions)
                {
                    foreach (var bField in bDef._getValuesNameLegendEncodingDefinition()._valueEncodingDefinitions)
                    {
                        if (aField._getIdentifier() == bField._getIdentifier())
                        {
                            has = true;
                            break;
                        }
                    }
                    if (has)
                        break;
                }
                if (!has)
                    return false;

                List<IDataFieldDefinition> aDefinitionRelated = aDef._getValuesNameLegendEncodingDefinition()._dataFieldDefinitions;
                List<IDataFieldDefinition> bDefinitionRelated = bDef._getValuesNameLegendEncodingDefinition()._dataFieldDefinitions;
                if (aDefinitionRelated.Count == 0 && bDefinitionRelated.Count == 0)
                {
                    return true;
                }
                foreach (IDataFieldDefinition aDataDefinition in aDefinitionRelated)
                {
                    foreach (IDataFieldDefinition bDataDefinition in bDefinitionRelated)
                    {
                        if (aDataDefinition.equalsWith(bDataDefinition))
                        {
                            return true;
                        }
                    }
                }
            }
            return false;
        }

        /// <summary>
        /// Answers only for the IInterfaceQueryable and ILegendMergePolicy short names and returns
        /// this instance for both. Any other name, including ILegendMergePolicyProvider, returns
        /// null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string a)
        {
            if (!(a == IInterfaceQueryable._shortName || a == ILegendMergePolicy._shortName))
            {
                return null;
            }
            return this;
        }
    }
}
