/*
 * Holds the settings for grouping by one field: the grouping field definition plus an optional
 * sort order, filter and date mode, all fixed at construction.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class GroupingDefinition : IDateGroupingDefinition, ISortFilterDefinition
    {
        private IDataFieldDefinition groupingFieldDefinition;
        private ISortOrder sortDefinition;
        private IFilterDefinition filterDefinition;
        private GrapeCity.DataVisualization.Options.DateMode? dateMode;
        /// <summary>
        /// Sort, filter and date mode default to null, so a caller may pass only the grouping
        /// field; the constructor does not check any argument.
        /// </summary>
        public GroupingDefinition(IDataFieldDefinition _group, ISortOrder _sort = null, IFilterDefinition _filter = null, GrapeCity.DataVisualization.Options.DateMode? _dateMode = default(GrapeCity.DataVisualization.Options.DateMode?))
        {
            _groupingFieldDefinition = _group;
            _sortDefinition = _sort;
            _filterDefinition = _filter;
            this._dateMode = _dateMode;
        }
        public IDataFieldDefinition _groupingFieldDefinition { get { return groupingFieldDefinition; } private set { groupingFieldDefinition = value; } }
        public ISortOrder _sortDefinition { get { return sortDefinition; } private set { sortDefinition = value; } }
        public IFilterDefinition _filterDefinition { get { return filterDefinition; } private set { filterDefinition = value; } }
        public GrapeCity.DataVisualization.Options.DateMode? _dateMode { get { return dateMode; } private set { dateMode = value; } }
    }
}
