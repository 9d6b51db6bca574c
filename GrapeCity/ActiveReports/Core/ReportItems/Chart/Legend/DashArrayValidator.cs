/*
 * Accepts a dash-array string only if every part produced by splitting it with a resource regular
 * expression passes a per-part pattern test. Null passes through. A failing string raises a
 * validation error and yields null if that call returns. The schema is a string schema built from
 * a resource value.
 */
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DashArrayValidator : ValidatorBase<string>, ISchemaDescribable
    {
        public DashArrayValidator(bool strict = true) : base(strict)
        {
        }
        public override string validate(string value, string propertyName, object target)
        {
            if (value == null)
            {
                return null;
            }
            if (IsValidDashArray(value))
            {
                return value;
            }
            this.ThrowValidationError<string>(value, propertyName, target, (ErrorCode)EmbeddedArrays.GetInt(16));
            return null;
        }
        private bool IsValidDashArray(string value)
        {
            foreach (string part in StringUtil.split(value, new JsRegExp(ResourceStrings.LookupString("", 63270), "")))
            {
                // An empty part, such as one from doubled separators, ends the check with the same
                // result as a part that fails the pattern.
                if (part.Length == 0)
                {
                    return EmbeddedArrays.GetInt(0) != 0;
                }
                string number = part;
                // Up to two leading characters are stripped, each only if it equals its own
                // resource string, and in this fixed order, so a part with the two characters
                // swapped keeps one of them.
                if (StringUtil.charAt(number, EmbeddedArrays.GetDouble(0)) == ResourceStrings.LookupString("", 58467))
                {
                    number = StringUtil.slice(number, EmbeddedArrays.GetDouble(1));
                }
                if (StringUtil.charAt(number, EmbeddedArrays.GetDouble(0)) == ResourceStrings.LookupString("", 63677))
                {
                    number = StringUtil.slice(number, EmbeddedArrays.GetDouble(1));
                }
                // A fresh JsRegExp is built for every part; only if all parts pass does the
                // GetInt(1) result come back.
                if (!new JsRegExp(ResourceStrings.LookupString("", 59491), "").Test(number))
                {
                    return EmbeddedArrays.GetInt(0) != 0;
                }
            }
            return EmbeddedArrays.GetInt(1) != 0;
        }
        public JsonSchemaDescription _getJsonSchemaDescription()
        {
            return new StringSchema(ResourceStrings.LookupString("", 59610));
        }
    }
}
