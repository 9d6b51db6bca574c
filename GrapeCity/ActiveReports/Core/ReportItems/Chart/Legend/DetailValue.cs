/*
 * Holds a grouped-field definition together with its key value, and when a key of a date field
 * needs parsing, turns it into a date value at construction.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DetailValue : IGroupingKeyDefinition
    {
        // Fields
        private readonly IGroupedFieldDefinition definition;
        private readonly ChartValue key;

        // Methods
        public DetailValue(IGroupedFieldDefinition definition, ChartValue key)
        {
            this.definition = definition;
            // The definition field must be set before parseKey runs, because parseKey reads
            // this.definition and not its parameter.
            this.key = this.parseKey(definition, key);
        }

        public IGroupedFieldDefinition _definition()
        {
            return this.definition;
        }

        public ChartValue _key()
        {
            return this.key;
        }

        private ChartValue parseKey(IGroupedFieldDefinition definition, ChartValue key)
        {
            IDataField dataField = this.definition._dataFieldDefinition._getDataField();
            // The key is only parsed when ValueConverter2.IsEmptyType reports true for it and the
            // field is a date field; every other key is kept as given.
            if (ValueConverter2.IsEmptyType(key) && dataField is IDateDataField)
            {
                IDateStringParser dateParser = (dataField as IDateDataField)._dateParser();
                if (dateParser != null)
                {
                    // The key's string form is parsed, and when there is no parser or the parse
                    // returns null, the key falls through unchanged.
                    ScriptDate date = dateParser._parseDate(DataValueConverter._toString(key));
                    if (date != null)
                    {
                        return ValueConverter2.FromObject(date);
                    }
                }
            }
            return key;
        }
    }
}
