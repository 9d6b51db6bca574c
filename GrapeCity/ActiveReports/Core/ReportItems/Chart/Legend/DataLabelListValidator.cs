/*
 * Makes sure a data-label list has at least one entry whose scope is null or equals one of two
 * resource values. If no entry qualifies, a new TextItemOption is appended to that same list,
 * which is then returned. Null input returns null.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataLabelListValidator : ValidatorBase<List<DataLabelModel>>
    {
        public DataLabelListValidator(bool strict = true) : base(strict)
        {
        }
        public override List<DataLabelModel> validate(List<DataLabelModel> value, string propertyName, object target)
        {
            if (value == null)
            {
                return null;
            }
            // Null entries and entries with other scopes are skipped, and the search stops at the
            // first qualifying entry.
            bool found = EmbeddedArrays.GetInt(0) != 0;
            foreach (DataLabelModel label in value)
            {
                if (label == null)
                {
                    continue;
                }
                if (label.scope != null
                    && label.scope != ResourceStrings.LookupString("", 59286)
                    && label.scope != ResourceStrings.LookupString("", 62563))
                {
                    continue;
                }
                found = EmbeddedArrays.GetInt(1) != 0;
                break;
            }
            if (!found)
            {
                DataLabelModel[] items = new DataLabelModel[EmbeddedArrays.GetInt(1)];
                items[EmbeddedArrays.GetInt(0)] = new TextItemOption();
                // The input list itself is passed to Append and then returned, so an empty list
                // also gains the default label.
                ArrayExtensions.Append<DataLabelModel>(value, items);
            }
            return value;
        }
    }
}
