/*
 * Pairs a sort/filter definition with the name of the field it groups by. The constructor picks
 * that name from an explicit argument or from the definition itself. Both values are fixed after
 * construction because the setters are private.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class GroupingOption : DataGroupDefinition
    {
        private ISortFilterDefinition definition;
        private string fieldName;
        public ISortFilterDefinition groupingDefinition
        {
            get
            {
                return definition;
            }

            private set
            {
                definition = value;
            }
        }

        public string groupingField
        {
            get
            {
                return fieldName;
            }

            private set
            {
                fieldName = value;
            }
        }

        /// <summary>
        /// The field name is chosen in order. A non-null groupingField argument wins. Otherwise a
        /// date grouping definition supplies its grouping field's name, or else a grouping-fields
        /// definition supplies the name of its first field. If none applies, groupingField stays
        /// null.
        /// </summary>
        public GroupingOption(ISortFilterDefinition groupingDefinition, string groupingField = default(string))
        {
            this.groupingDefinition = groupingDefinition;
            if (groupingField != null)
            {
                this.groupingField = groupingField;
                return;
            }

            IDateGroupingDefinition rdlGroupingDef = groupingDefinition as IDateGroupingDefinition;
            if (rdlGroupingDef != null)
            {
                this.groupingField = rdlGroupingDef._groupingFieldDefinition._getFieldName();
                return;
            }

            IGroupingFieldsDefinition rdlGroupingFields = groupingDefinition as IGroupingFieldsDefinition;
            if (rdlGroupingFields != null)
            {
                this.groupingField = ArrayExtensions.Get(rdlGroupingFields._groupingFieldDefinitions, 0)._getFieldName();
            }
        }
    }
}
