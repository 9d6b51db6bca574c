/*
 * Holds the encodings of a hierarchical series. The base ChartEncodingsBase receives the plot
 * definition, five legend definitions, three aliased-field lists and a filter. This class keeps a
 * list of detail encodings and a list of value encodings. Both lists are set once in the
 * constructor and exposed with private setters. Each _get method picks one entry from its list, or
 * returns null when the list is too short.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class HierarchicalSeriesDefinition : ChartEncodingsBase<ILegendDefinition2, ILegendDefinition2, ILegendDefinition2, ILegendDefinition2, ILegendDefinition2>, HierarchicalEncodingDefinition, IEncodingCollection
    {
        private System.Collections.Generic.List<IValueFieldEncoding> hierarchicalValueEncodings;

        private System.Collections.Generic.List<IMultiFieldSortDefinition> hierarchicalDetailEncodings;

        /// <summary>
        /// The two lists are stored by reference, so later changes the caller makes to them are
        /// visible here. Neither may be null if the _get methods are called, because those read
        /// Count directly.
        /// </summary>
        public HierarchicalSeriesDefinition(IPlotDefinition plotDefinition, System.Collections.Generic.List<IMultiFieldSortDefinition> detailEncodings, System.Collections.Generic.List<IValueFieldEncoding> valueEncodings, ILegendDefinition2 legendDefinition1, ILegendDefinition2 legendDefinition2, ILegendDefinition2 legendDefinition3, ILegendDefinition2 legendDefinition4, ILegendDefinition2 legendDefinition5, System.Collections.Generic.List<IAliasedFieldDefinition> aliasedFields1, System.Collections.Generic.List<IAliasedFieldDefinition> aliasedFields2, System.Collections.Generic.List<IAliasedFieldDefinition> aliasedFields3, IFilterDefinition filter) : base(plotDefinition, legendDefinition1, legendDefinition2, legendDefinition3, legendDefinition4, legendDefinition5, aliasedFields1, aliasedFields2, aliasedFields3, filter)
        {
            _hierarchicalValueEncodingDefinitions = valueEncodings;
            _hierarchicalDetailEncodingDefinitions = detailEncodings;
        }

        /// <summary>
        /// Value encodings of the hierarchy, read by _getAggregateValueEncodingDefinition.
        /// </summary>
        public System.Collections.Generic.List<IValueFieldEncoding> _hierarchicalValueEncodingDefinitions
        {
            get
            {
                return hierarchicalValueEncodings;
            }
            private set
            {
                hierarchicalValueEncodings = value;
            }
        }

        /// <summary>
        /// Detail (sort) encodings of the hierarchy, read by
        /// _getHierarchicalFieldsDetailEncodingDefinition.
        /// </summary>
        public System.Collections.Generic.List<IMultiFieldSortDefinition> _hierarchicalDetailEncodingDefinitions
        {
            get
            {
                return hierarchicalDetailEncodings;
            }
            private set
            {
                hierarchicalDetailEncodings = value;
            }
        }

        /// <summary>
        /// Returns the entry at the index held in embedded int entry 0, but only when the list's
        /// Count exceeds that entry, otherwise null. This keeps an empty list from reaching
        /// ArrayExtensions.Get.
        /// </summary>
        public IMultiFieldSortDefinition _getHierarchicalFieldsDetailEncodingDefinition()
        {
            int hasDefinitions;
            if (_hierarchicalDetailEncodingDefinitions.Count > EmbeddedArrays.GetInt(0))
            {
                hasDefinitions = 1;
            }
            else
            {
                hasDefinitions = 0;
            }
            if (hasDefinitions != 0)
            {
                return ArrayExtensions.Get<IMultiFieldSortDefinition>(_hierarchicalDetailEncodingDefinitions, EmbeddedArrays.GetInt(0));
            }
            return null;
        }

        /// <summary>
        /// The same guarded lookup as the detail getter, applied to the value encodings list.
        /// </summary>
        public IValueFieldEncoding _getAggregateValueEncodingDefinition()
        {
            int hasDefinitions;
            if (_hierarchicalValueEncodingDefinitions.Count > EmbeddedArrays.GetInt(0))
            {
                hasDefinitions = 1;
            }
            else
            {
                hasDefinitions = 0;
            }
            if (hasDefinitions != 0)
            {
                return ArrayExtensions.Get<IValueFieldEncoding>(_hierarchicalValueEncodingDefinitions, EmbeddedArrays.GetInt(0));
            }
            return null;
        }
    }
}
