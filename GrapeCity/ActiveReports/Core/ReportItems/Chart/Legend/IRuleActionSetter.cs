/*
 * Sets a named property of a rule action to an untyped value.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IRuleActionSetter
    {
        void _setRuleActionPropertyValue(string propertyName, object value);
    }
}
