/*
 * Builds a new list of colors and leaves the input list untouched. Null entries are dropped and
 * every other entry is trimmed. An empty result becomes a fixed resource value, and one special
 * resource value is kept as it is. A string that ColorBuilder._toStringColor rejects raises a
 * validation error and is left out, while accepted colors are appended in trimmed form. The schema
 * description is an array schema whose item schema comes from ColorStringValidator.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ColorListValidator : ValidatorBase<List<string>>, ISchemaDescribable
    {
        public ColorListValidator(bool strict = true) : base(strict)
        {
        }
        public override List<string> validate(List<string> value, string propertyName, object target)
        {
            if (value == null)
            {
                return null;
            }
            // Null input gives null, but an input holding only null entries gives an empty list.
            List<string> result = new List<string>();
            foreach (string item in value)
            {
                // Trimming happens before every check, so an entry of only whitespace takes the
                // empty-string branch and is replaced, not rejected.
                string color = item == null ? null : StringUtil.Trim(item);
                if (color == null)
                {
                    continue;
                }
                if (color == "")
                {
                    string[] items = new string[EmbeddedArrays.GetInt(1)];
                    items[EmbeddedArrays.GetInt(0)] = ResourceStrings.LookupString("", 62443);
                    ArrayExtensions.Append<string>(result, items);
                }
                else if (color == ResourceStrings.LookupString("", 62101))
                {
                    string[] items = new string[EmbeddedArrays.GetInt(1)];
                    items[EmbeddedArrays.GetInt(0)] = ResourceStrings.LookupString("", 62101);
                    ArrayExtensions.Append<string>(result, items);
                }
                else if (ColorBuilder._toStringColor(color, default(double?)) == null)
                {
                    // The rejected color is not appended, so if the error call returns, the result
                    // is shorter than the input.
                    this.ThrowValidationError<string>(color, propertyName, target, (ErrorCode)EmbeddedArrays.GetInt(16));
                }
                else
                {
                    string[] items = new string[EmbeddedArrays.GetInt(1)];
                    items[EmbeddedArrays.GetInt(0)] = color;
                    ArrayExtensions.Append<string>(result, items);
                }
            }
            return result;
        }
        public JsonSchemaDescription _getJsonSchemaDescription()
        {
            return new ArraySchema(new List<JsonSchemaDescription>()
            {
                new ColorStringValidator(strictByDefault, EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(0) != 0)._getJsonSchemaDescription(),
            });
        }
    }
}
