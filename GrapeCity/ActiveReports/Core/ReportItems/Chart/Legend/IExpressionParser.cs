/*
 * Parses an expression string into TSyntax, the syntax type that IExpressionEvaluator takes.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IExpressionParser<TSyntax> where TSyntax : IExpressionSyntax
    {
        TSyntax parse(string expression);
    }
}
