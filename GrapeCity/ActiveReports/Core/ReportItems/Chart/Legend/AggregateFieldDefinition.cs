/*
 * Holds one aggregate applied to a field: the field's definition, an Aggregate value from
 * GrapeCity.DataVisualization.Options, and a field string. All three are fixed at construction,
 * because their setters are private.
 */
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AggregateFieldDefinition : AggregateItem
    {
        private IDataFieldDefinition _dataFieldDefinition;

        private GrapeCity.DataVisualization.Options.Aggregate _aggregate;

        private string _aggregateField;
        public IDataFieldDefinition dataFieldDefinition { get { return _dataFieldDefinition; } private set { _dataFieldDefinition = value; } }
        public GrapeCity.DataVisualization.Options.Aggregate aggregate { get { return _aggregate; } private set { _aggregate = value; } }
        public string aggregateField { get { return _aggregateField; } private set { _aggregateField = value; } }
        /// <summary>
        /// Stores the three arguments as given, with no null or consistency check, so a null
        /// fieldDefinition or field is kept as null.
        /// </summary>
        public AggregateFieldDefinition(IDataFieldDefinition fieldDefinition, GrapeCity.DataVisualization.Options.Aggregate aggregateValue, string field)
        {
            this.dataFieldDefinition = fieldDefinition;
            this.aggregate = aggregateValue;
            this.aggregateField = field;
        }
    }
}
