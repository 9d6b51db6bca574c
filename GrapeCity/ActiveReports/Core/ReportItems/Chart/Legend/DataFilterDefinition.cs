/*
 * Pairs one filter definition with the list of field definitions it goes with, both set once in
 * the constructor and exposed read-only.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataFilterDefinition : FilterItem
    {
        private List<IDataFieldDefinition> _dataFieldDefinitions;

        private IFilterDefinition _filterDefinition;
        public List<IDataFieldDefinition> dataFieldDefinitions { get { return _dataFieldDefinitions; } private set { _dataFieldDefinitions = value; } }
        public IFilterDefinition filterDefinition { get { return _filterDefinition; } private set { _filterDefinition = value; } }
        /// <summary>
        /// The list is stored by reference, not copied, so later changes the caller makes to it
        /// show here; null arguments are kept as null.
        /// </summary>
        public DataFilterDefinition(IFilterDefinition filter, List<IDataFieldDefinition> fieldDefinitions)
        {
            this.dataFieldDefinitions = fieldDefinitions;
            this.filterDefinition = filter;
        }
    }
}
