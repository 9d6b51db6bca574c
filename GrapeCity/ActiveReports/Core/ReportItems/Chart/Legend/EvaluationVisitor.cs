/*
 * Evaluates a parsed expression tree to a plain object by double dispatch: _visit casts each node
 * to ExpressionNode2 and calls its _accept, which calls back the matching _visit method here.
 * Operands are evaluated first and then combined through ExpressionOperators. Literals yield their
 * stored value, identifiers yield their own name text, and '@' yields the context given to the
 * constructor. Member and index access read through the context's point-path lookup when the
 * target is an IPointPathContext, and through HashHelper otherwise. Node kinds that no switch
 * handles evaluate to null.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  class EvaluationVisitor : ISyntaxVisitor<object>
  {
    /// <summary>
    /// Fixed for the life of the visitor and returned for every '@' node in the tree.
    /// </summary>
    private IPointPathContext _context;
    public EvaluationVisitor(IPointPathContext context)
    {
      _context = context;
    }
    /// <summary>
    /// Both operands are evaluated before the operator is chosen, so AndAlso and OrElse do not
    /// short-circuit here: the right side is always evaluated, even when the left side decides the
    /// result.
    /// </summary>
    public object _visitBinary(IBinaryExpression node)
    {
      var left = _visit(node._leftOperand);
      var kind = node.Kind;
      var right = _visit(node._rightOperand);
      switch (kind)
      {
        case SyntaxTreeKind.AndAlso:
          return ExpressionOperators._and(left, right);
        case SyntaxTreeKind.OrElse:
          return ExpressionOperators._or(left, right);
        case SyntaxTreeKind.Equal:
          return ExpressionOperators._equal(left, right);
        case SyntaxTreeKind.NotEqual:
          return ExpressionOperators._notEqual(left, right);
        case SyntaxTreeKind.GreaterThan:
          return ExpressionOperators._greaterThan(left, right);
        case SyntaxTreeKind.GreaterThanOrEqual:
          return ExpressionOperators._greaterThanOrEqual(left, right);
        case SyntaxTreeKind.LessThan:
          return ExpressionOperators._lessThan(left, right);
        case SyntaxTreeKind.LessThanOrEqual:
          return ExpressionOperators._lessThanOrEqual(left, right);
        case SyntaxTreeKind.Add:
          return ExpressionOperators._add(left, right);
        case SyntaxTreeKind.Subtract:
          return ExpressionOperators._subtract(left, right);
        case SyntaxTreeKind.Multiply:
          return ExpressionOperators._multiply(left, right);
        case SyntaxTreeKind.Divide:
          return ExpressionOperators._divide(left, right);
        case SyntaxTreeKind.Modulo:
          return ExpressionOperators._modulo(left, right);
        case SyntaxTreeKind.Conditional:
          // A binary node with the Conditional kind yields null; conditional trees are evaluated
          // by _visitConditional instead.
          return null;
      }
      return null;
    }
    public object _visitUnary(IUnaryExpression node)
    {
      var operand = _visit(node._operand);
      var kind = node.Kind;
      switch (kind)
      {
        case SyntaxTreeKind.Negative:
          return ExpressionOperators._negative(operand);
        case SyntaxTreeKind.Positive:
          return ExpressionOperators._positive(operand);
        case SyntaxTreeKind.Not:
          return ExpressionOperators._not(operand);
        case SyntaxTreeKind.Truthy:
          // Truthy converts its operand with ChartGeometryHelper.ToBool, the same conversion
          // _visitConditional uses to test its condition.
          return ChartGeometryHelper.ToBool(operand);
      }
      return null;
    }
    public object _visitConditional(IConditionalExpression node)
    {
      // All three parts are evaluated before the condition is tested, and only the chosen branch's
      // value is returned.
      var condition = _visit(node._condition);
      var whenTrue = _visit(node._trueExpression);
      var whenFalse = _visit(node._falseExpression);
      if (ChartGeometryHelper.ToBool(condition))
      {
        return whenTrue;
      }
      return whenFalse;
    }
    public object _visitElementAccess(IElementAccessExpression node)
    {
      // If either the target or the index is null, the result is null. The index is turned into a
      // string key, so @['Value'] reaches the context's _getPointPathPropertyValue with "Value".
      var target = _visit(node._expression);
      var argument = _visit(node._argumentExpression);
      if (target != null && argument != null)
      {
        if (target is IPointPathContext)
        {
          return (target as IPointPathContext)._getPointPathPropertyValue(ConvertHelper.toString(argument));
        }
        else
        {
          return HashHelper._getPropertyValue(target, ConvertHelper.toString(argument));
        }
      }
      return null;
    }
    public object _visitPropertyAccess(IPropertyAccessExpression node)
    {
      // Unlike element access, the target is not null-checked here. The member name comes straight
      // from the node, so @.Value asks the context for "Value".
      var target = _visit(node._expression);
      if (target is IPointPathContext)
      {
        return (target as IPointPathContext)._getPointPathPropertyValue(node.Name);
      }
      return HashHelper._getPropertyValue(target, node.Name);
    }
    public object _visitParents(IParenthesesExpression node)
    {
      return _visit(node._expression);
    }
    public object _visitLiteral(ILiteralExpression node)
    {
      var kind = node.Kind;
      switch (kind)
      {
        case SyntaxTreeKind.True:
          return true;
        case SyntaxTreeKind.False:
          return false;
        case SyntaxTreeKind.String:
        case SyntaxTreeKind.Number:
          return node._value;
        case SyntaxTreeKind.Null:
          return null;
        default:
          break;
      }
      return null;
    }
    public object _visitIdentifier(IIdentifierExpression node)
    {
      // A bare identifier evaluates to its own name, not to a looked-up value. For example, Value
      // alone yields the string "Value", whereas @.Value reads from the context.
      return node.Name;
    }
    public object _visitAt(IIdentifierExpression node)
    {
      return _context;
    }
    public object _visit(ISyntaxNode node)
    {
      // The parser yields a null node for empty input or a missing operand, so these evaluate to
      // null rather than throwing. Every node must derive from ExpressionNode2 for the cast to
      // succeed.
      if (node == null) return null;
      return ((ExpressionNode2)node)._accept(this);
    }
  }
}
