/*
 * Holds one level of chart grouping, made up of the group expressions, their values and a label,
 * and links it to the parent level. Helpers flatten these into a name and a value.
 */
using System;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
    public class GroupInfo
    {
        public GroupInfo Parent = null;
        private ExpressionInfo[] Fields = null;
        public object[] FieldValues = null;
        public object LabelValue;
        public ExpressionInfo LabelField;

        public GroupInfo() { }
        public GroupInfo(ExpressionInfo[] fields, object[] values)
        {
            this.Fields = fields;
            this.FieldValues = values;
        }

        /// <summary>
        /// Concatenates each field's display text with no separator; null when no fields are set.
        /// </summary>
        public string InternalName => Fields != null ? string.Join("", Fields.Select(a => DvOptionBuilder.GetDisplayText(a, false))) : null;
        public object InternalGroupingValue => FieldValues?.FirstOrDefault();
        public object InternalGroupingValues
        {
            get
            {
                // Several values join with " - ", so {"East", 5} gives "East - 5". A single value
                // is returned as is, and no values give null.
                if (FieldValues != null && FieldValues.Count() > 1)
                    return string.Join(" - ", FieldValues);
                else if (FieldValues != null && FieldValues.Count() == 1)
                    return FieldValues[0];
                return null;
            }
        }
    }


}
