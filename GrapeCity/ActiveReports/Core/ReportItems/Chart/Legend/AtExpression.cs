/*
 * Syntax node for the '@' token: it has the At kind and an empty Name, and dispatches to the
 * visitor's _visitAt method.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  class AtExpression : ExpressionNode2, IIdentifierExpression, ISyntaxNode
  {
    private string _name;
    public string Name
    {
      get
      {
        return _name;
      }
      private set
      {
        _name = value;
      }
    }
    public AtExpression() : base(SyntaxTreeKind.At)
    {
      Name = "";
    }
    public override R _accept<R>(ISyntaxVisitor<R> visitor)
    {
      return visitor._visitAt(this);
    }
  }
}
