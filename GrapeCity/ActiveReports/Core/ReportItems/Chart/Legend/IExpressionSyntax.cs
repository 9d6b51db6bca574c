/*
 * Base of parsed expressions, carrying the expression as a string.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IExpressionSyntax
    {
        string syntaxExpression { get; }
    }
}
