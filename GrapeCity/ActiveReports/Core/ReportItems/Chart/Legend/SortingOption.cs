/*
 * Pairs a sort order with the data field definition it applies to, as a SliceSort. Both are set
 * once in the constructor and cannot be changed afterwards because the setters are private.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SortingOption : SliceSort
    {
        private ISortOrder sortDefinitionValue;
        private IDataFieldDefinition dataFieldDefinitionValue;
        public ISortOrder sortDefinition
        {
            get
            {
                return sortDefinitionValue;
            }

            private set
            {
                sortDefinitionValue = value;
            }
        }

        public IDataFieldDefinition dataFieldDefinition
        {
            get
            {
                return dataFieldDefinitionValue;
            }

            private set
            {
                dataFieldDefinitionValue = value;
            }
        }

        /// <summary>
        /// Both arguments are stored as passed; a null argument leaves that property null.
        /// </summary>
        public SortingOption(ISortOrder sortDefinition, IDataFieldDefinition dataFieldDefinition)
        {
            this.sortDefinition = sortDefinition;
            this.dataFieldDefinition = dataFieldDefinition;
        }
    }
}
