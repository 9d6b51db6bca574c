/*
 * Parses the expression text once, in the constructor, using the shared default parser, so syntax
 * errors surface there. It then evaluates the stored tree against each supplied context through a
 * new EvaluationVisitor.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  class ExpressionEvaluator3 : IExpressionEvaluator2
  {
    private ISyntaxNode _root;
    public ExpressionEvaluator3(string expression)
    {
      _root = ExpressionParser._defaultParser._parse(expression);
    }
    public object _evaluate(IPointPathContext context)
    {
      var visitor = new EvaluationVisitor(context);
      return visitor._visit(_root);
    }
  }
}
