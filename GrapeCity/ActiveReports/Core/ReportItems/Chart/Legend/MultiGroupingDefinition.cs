/*
 * Holds the settings for grouping by several fields at once, plus an optional sort order and
 * filter, all set once in the constructor.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class MultiGroupingDefinition : IGroupingFieldsDefinition, ISortFilterDefinition
    {
        private ISortOrder sortDefinition;
        private List<IDataFieldDefinition> groupingFieldDefinitions;
        private IFilterDefinition filterDefinition;
        /// <summary>
        /// The groups list is stored by reference, so later changes the caller makes to it are seen
        /// through _groupingFieldDefinitions.
        /// </summary>
        public MultiGroupingDefinition(List<IDataFieldDefinition> groups, ISortOrder _sort = null, IFilterDefinition _filter = null)
        {
            _groupingFieldDefinitions = groups;
            _sortDefinition = _sort;
            _filterDefinition = _filter;
        }
        public ISortOrder _sortDefinition { get { return sortDefinition; } private set { sortDefinition = value; } }
        public List<IDataFieldDefinition> _groupingFieldDefinitions { get { return groupingFieldDefinitions; } private set { groupingFieldDefinitions = value; } }
        public IFilterDefinition _filterDefinition { get { return filterDefinition; } private set { filterDefinition = value; } }
    }
}
