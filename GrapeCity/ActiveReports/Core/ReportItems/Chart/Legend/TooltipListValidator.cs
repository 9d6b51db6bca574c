/*
 * Makes sure a tooltip list has at least one entry whose scope is null or equals one of two
 * resource values. If none qualifies, a new TooltipOption2 is appended to that same list. Null
 * input returns null.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TooltipListValidator : ValidatorBase<List<TooltipOption>>
    {
        public TooltipListValidator(bool strict = true) : base(strict)
        {
        }
        public override List<TooltipOption> validate(List<TooltipOption> value, string propertyName, object target)
        {
            if (value == null)
            {
                return null;
            }
            // Null entries and entries with other scopes are skipped, and the first qualifying
            // entry stops the search, so later entries are never examined.
            bool found = EmbeddedArrays.GetInt(0) != 0;
            foreach (TooltipOption tooltip in value)
            {
                if (tooltip == null)
                {
                    continue;
                }
                if (tooltip.scope != null
                    && tooltip.scope != ResourceStrings.LookupString("", 58654)
                    && tooltip.scope != ResourceStrings.LookupString("", 58065))
                {
                    continue;
                }
                found = EmbeddedArrays.GetInt(1) != 0;
                break;
            }
            if (!found)
            {
                TooltipOption[] items = new TooltipOption[EmbeddedArrays.GetInt(1)];
                items[EmbeddedArrays.GetInt(0)] = new TooltipOption2();
                // The input list itself is passed to Append and then returned, so an empty list
                // also gains the default tooltip.
                ArrayExtensions.Append<TooltipOption>(value, items);
            }
            return value;
        }
    }
}
