/*
 * Validates legend label strings through StringPatternValidator, passing a null pattern when any
 * value is allowed and an empty string otherwise.
 */
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DefaultLabelValidator : StringPatternValidator
    {
        public DefaultLabelValidator(bool required, bool allowAnyValue = true) : base(required, (!allowAnyValue) ? string.Empty : null)
        {
        }
    }
}
