/*
 * Expression syntax for a token with a path and an optional index.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ITokenSyntax : IExpressionSyntax
    {
        // property
        string token { get; }
        string path { get; }
        double? index { get; }
    }
}
