/*
 * Formatting rule that holds its IRule option and is evaluated against a view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IConditionalFormattingRule
    {
        IRule _option { get; }
        void _evaluate(IView model);
    }
}
