/*
 * Checks an Excel-style format string. Null passes through, and an empty string raises a
 * validation error and returns empty. A trimmed value that splits into GetInt(2) parts is accepted
 * only when its first part equals a resource token. For any other part count, the value is looked
 * up in the default Excel pattern table, and a hit is returned as a prefix followed by the pattern
 * entries joined with a separator.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ExcelFormatValidator : ValidatorBase<string>
    {
        public ExcelFormatValidator(bool strict = true) : base(strict)
        {
        }
        public override string validate(string value, string propertyName, object target)
        {
            if (value == null)
            {
                return null;
            }
            if (value == "")
            {
                this.ThrowValidationError<string>(value, propertyName, target, (ErrorCode)EmbeddedArrays.GetInt(16));
                return "";
            }
            // The split uses the trimmed value, but both the accepted return and the dictionary
            // lookup use the original value, so surrounding whitespace can make a lookup miss.
            List<string> parts = StringUtil.split(StringUtil.Trim(value), ResourceStrings.LookupString("", 58571));
            if (parts.Count == EmbeddedArrays.GetInt(2))
            {
                if (ArrayExtensions.Get<string>(parts, EmbeddedArrays.GetInt(0)) == ResourceStrings.LookupString("", 61837))
                {
                    return value;
                }
            }
            else
            {
                List<string> pattern = DictionaryExtensions.@get<string, List<string>>(ExcelPatterns.defaultExcelPattern.pattern, value);
                if (pattern != null)
                {
                    return ResourceStrings.LookupString("", 62316) + ArrayExtensions.Join<string>(pattern, ResourceStrings.LookupString("", 63264));
                }
            }
            // Reached when the part count matches but the first part differs, or when no pattern
            // exists; value is returned unchanged if the error call returns.
            this.ThrowValidationError<string>(value, propertyName, target, (ErrorCode)EmbeddedArrays.GetInt(16));
            return value;
        }
    }
}
