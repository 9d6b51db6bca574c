/*
 * Wraps a single data field definition as a DataFieldOptionBase. The definition comes from the
 * constructor and can be replaced later through the public setter.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataFieldOption : DataFieldOptionBase
    {
        private IDataFieldDefinition dataFieldDefinitionValue;
        public IDataFieldDefinition dataFieldDefinition
        {
            get
            {
                return dataFieldDefinitionValue;
            }

            set
            {
                dataFieldDefinitionValue = value;
            }
        }

        /// <summary>
        /// The definition is stored as passed; a null argument leaves the property null.
        /// </summary>
        public DataFieldOption(IDataFieldDefinition dataFieldDefinition)
        {
            this.dataFieldDefinition = dataFieldDefinition;
        }
    }
}
