/*
 * Defines the syntax-tree node types for chart expressions, plus a static factory that builds
 * them. Each node stores its SyntaxTreeKind and its child nodes, and uses double dispatch: _accept
 * calls the visitor method for its node type, so a visitor sees typed nodes without any type
 * checks. Binary and unary nodes share one class each and are told apart only by Kind, which the
 * factory sets for each operator. The factory's _literal picks the literal kind from the runtime
 * type of the value.
 */
using System;
using System.Diagnostics;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Kind is set once in the constructor and has only a private setter, so a node cannot change its
  /// kind after it is built.
  /// </summary>
  internal abstract class ExpressionNode2 : ISyntaxNode
  {
	public ExpressionNode2(SyntaxTreeKind kind)
	{
	  Kind = kind;
	}

	/// <summary>
	/// Each subclass sends the call to exactly one visitor method, and R is whatever type that
	/// visitor produces.
	/// </summary>
	public abstract R _accept<R>(ISyntaxVisitor<R> visitor);

	public SyntaxTreeKind Kind { get; private set; }
  }

  /// <summary>
  /// Kind is always Conditional; the three branches are stored as given, with no null checks.
  /// </summary>
  internal class ConditionalExpression : ExpressionNode2, IConditionalExpression, ISyntaxNode
  {
	public ConditionalExpression(ISyntaxNode condition, ISyntaxNode trueExpression, ISyntaxNode falseExpression)
	  : base(SyntaxTreeKind.Conditional)
	{
	  _condition = condition;
	  _trueExpression = trueExpression;
	  _falseExpression = falseExpression;
	}

	public ISyntaxNode _condition { get; private set; }

	public ISyntaxNode _trueExpression { get; private set; }

	public ISyntaxNode _falseExpression { get; private set; }

	public override R _accept<R>(ISyntaxVisitor<R> visitor)
	{
	  return visitor._visitConditional(this);
	}
  }

  /// <summary>
  /// The same class serves every binary operator, so visitors must switch on Kind (for example Add
  /// or LessThan) to tell the operation.
  /// </summary>
  internal class BinaryExpression : ExpressionNode2, IBinaryExpression, ISyntaxNode
  {
	public BinaryExpression(SyntaxTreeKind kind, ISyntaxNode leftOperand, ISyntaxNode rightOperand)
	  : base(kind)
	{
	  _leftOperand = leftOperand;
	  _rightOperand = rightOperand;
	}
	public ISyntaxNode _leftOperand { get; private set; }

	public ISyntaxNode _rightOperand { get; private set; }

	public override R _accept<R>(ISyntaxVisitor<R> visitor)
	{
	  return visitor._visitBinary(this);
	}
  }

  /// <summary>
  /// Kind is always Ident; the name is kept as given, and nothing resolves it here.
  /// </summary>
  internal class IdentifierExpression2 : ExpressionNode2, IIdentifierExpression, ISyntaxNode
  {
	public IdentifierExpression2(string name)
	  : base(SyntaxTreeKind.Ident)
	{
	  Name = name;
	}

	public string Name { get; private set; }

	public override R _accept<R>(ISyntaxVisitor<R> visitor)
	{
	  return visitor._visitIdentifier(this);
	}
  }

  /// <summary>
  /// Kind is given by the caller and is not checked against the value; the factory's _literal is
  /// the place that keeps the two consistent.
  /// </summary>
  internal class LiteralExpression : ExpressionNode2, ILiteralExpression, ISyntaxNode
  {
	public LiteralExpression(SyntaxTreeKind kind, object value)
	  : base(kind)
	{
	  _value = value;
	}

	/// <summary>
	/// Unlike most node members, _value has a public setter, so the literal can be changed after
	/// the node is built without changing Kind.
	/// </summary>
	public object _value { get; set; }

	public override R _accept<R>(ISyntaxVisitor<R> visitor)
	{
	  return visitor._visitLiteral(this);
	}
  }

  /// <summary>
  /// Keeps explicit grouping as its own node, so a visitor can tell a parenthesised subexpression
  /// from a bare one.
  /// </summary>
  internal class ParenthesizedExpression : ExpressionNode2, IParenthesesExpression, ISyntaxNode
  {
	public ParenthesizedExpression(ISyntaxNode expression)
	  : base(SyntaxTreeKind.Parens)
	{
	  _expression = expression;
	}

	public ISyntaxNode _expression { get; private set; }

	public override R _accept<R>(ISyntaxVisitor<R> visitor)
	{
	  // The visitor method is named _visitParents, not after parentheses; implementers must use
	  // that name.
	  return visitor._visitParents(this);
	}
  }

  /// <summary>
  /// Holds the target expression and a member name; the name is not checked here.
  /// </summary>
  internal class PropertyAccessExpression : ExpressionNode2, IPropertyAccessExpression, ISyntaxNode
  {
	public PropertyAccessExpression(ISyntaxNode expression, string name)
	  : base(SyntaxTreeKind.PropertyAccess)
	{
	  _expression = expression;
	  Name = name;
	}

	public ISyntaxNode _expression { get; private set; }

	public string Name { get; private set; }

	public override R _accept<R>(ISyntaxVisitor<R> visitor)
	{
	  return visitor._visitPropertyAccess(this);
	}
  }

  /// <summary>
  /// One class covers IsTrue, Negate, UnaryPlus and Not; only Kind tells them apart.
  /// </summary>
  internal class UnaryExpression : ExpressionNode2, IUnaryExpression, ISyntaxNode
  {
	public UnaryExpression(SyntaxTreeKind kind, ISyntaxNode operand)
	  : base(kind)
	{
	  _operand = operand;
	}

	public ISyntaxNode _operand { get; private set; }

	public override R _accept<R>(ISyntaxVisitor<R> visitor)
	{
	  return visitor._visitUnary(this);
	}
  }

  /// <summary>
  /// Both children have public setters, so the target and the index can be replaced after the node
  /// is built.
  /// </summary>
  internal class ElementAccessExpression : ExpressionNode2, IElementAccessExpression, ISyntaxNode
  {
	public ElementAccessExpression(ISyntaxNode expression, ISyntaxNode argumentExpression)
	  : base(SyntaxTreeKind.ElementAccess)
	{
	  _expression = expression;
	  _argumentExpression = argumentExpression;
	}

	public ISyntaxNode _expression { get; set; }

	public ISyntaxNode _argumentExpression { get; set; }

	public override R _accept<R>(ISyntaxVisitor<R> visitor)
	{
	  return visitor._visitElementAccess(this);
	}
  }

  /// <summary>
  /// Static factory methods give every supported node type a single construction point, and fix the
  /// SyntaxTreeKind for each operator so callers cannot pair a BinaryExpression with the wrong
  /// kind.
  /// </summary>
  internal class ExpressionFactory
  {
	public static IConditionalExpression _condition(ISyntaxNode condition, ISyntaxNode trueExpression, ISyntaxNode falseExpression)
	{
	  return new ConditionalExpression(condition, trueExpression, falseExpression);
	}

	public static IUnaryExpression _isTrue(ISyntaxNode operand)
	{
	  return new UnaryExpression(SyntaxTreeKind.IsTrue, operand);
	}

	public static IBinaryExpression _andAlso(ISyntaxNode leftOperand, ISyntaxNode rightOperand)
	{
	  return new BinaryExpression(SyntaxTreeKind.AndAlso, leftOperand, rightOperand);
	}

	public static IBinaryExpression _orElse(ISyntaxNode leftOperand, ISyntaxNode rightOperand)
	{
	  return new BinaryExpression(SyntaxTreeKind.OrElse, leftOperand, rightOperand);
	}

	public static IBinaryExpression _equal(ISyntaxNode leftOperand, ISyntaxNode rightOperand)
	{
	  return new BinaryExpression(SyntaxTreeKind.Equal, leftOperand, rightOperand);
	}

	public static IBinaryExpression _notEqual(ISyntaxNode leftOperand, ISyntaxNode rightOperand)
	{
	  return new BinaryExpression(SyntaxTreeKind.NotEqual, leftOperand, rightOperand);
	}

	public static IBinaryExpression _greaterThan(ISyntaxNode leftOperand, ISyntaxNode rightOperand)
	{
	  return new BinaryExpression(SyntaxTreeKind.GreaterThan, leftOperand, rightOperand);
	}

	public static IBinaryExpression _greaterThanOrEqual(ISyntaxNode leftOperand, ISyntaxNode rightOperand)
	{
	  return new BinaryExpression(SyntaxTreeKind.GreaterThanOrEqual, leftOperand, rightOperand);
	}

	public static IBinaryExpression _lessThan(ISyntaxNode leftOperand, ISyntaxNode rightOperand)
	{
	  return new BinaryExpression(SyntaxTreeKind.LessThan, leftOperand, rightOperand);
	}

	public static IBinaryExpression _lessThanOrEqual(ISyntaxNode leftOperand, ISyntaxNode rightOperand)
	{
	  return new BinaryExpression(SyntaxTreeKind.LessThanOrEqual, leftOperand, rightOperand);
	}

	/// <summary>
	/// Add uses the same pattern as the other binary helpers despite its different naming style.
	/// </summary>
	public static IBinaryExpression Add(ISyntaxNode leftOperand, ISyntaxNode rightOperand)
	{
	  return new BinaryExpression(SyntaxTreeKind.Add, leftOperand, rightOperand);
	}

	public static IBinaryExpression _subtract(ISyntaxNode leftOperand, ISyntaxNode rightOperand)
	{
	  return new BinaryExpression(SyntaxTreeKind.Subtract, leftOperand, rightOperand);
	}

	public static IBinaryExpression _multiply(ISyntaxNode leftOperand, ISyntaxNode rightOperand)
	{
	  return new BinaryExpression(SyntaxTreeKind.Multiply, leftOperand, rightOperand);
	}

	public static IBinaryExpression _divide(ISyntaxNode leftOperand, ISyntaxNode rightOperand)
	{
	  return new BinaryExpression(SyntaxTreeKind.Divide, leftOperand, rightOperand);
	}

	public static IBinaryExpression _modulo(ISyntaxNode leftOperand, ISyntaxNode rightOperand)
	{
	  return new BinaryExpression(SyntaxTreeKind.Modulo, leftOperand, rightOperand);
	}

	public static IUnaryExpression _negate(ISyntaxNode operand)
	{
	  return new UnaryExpression(SyntaxTreeKind.Negate, operand);
	}

	public static IUnaryExpression _unaryPlus(ISyntaxNode operand)
	{
	  return new UnaryExpression(SyntaxTreeKind.UnaryPlus, operand);
	}

	public static IUnaryExpression Not(ISyntaxNode operand)
	{
	  return new UnaryExpression(SyntaxTreeKind.Not, operand);
	}

	public static IElementAccessExpression _elementAccess(ISyntaxNode expression, ISyntaxNode argumentExpression)
	{
	  return new ElementAccessExpression(expression, argumentExpression);
	}

	public static IPropertyAccessExpression _propertyAccess(ISyntaxNode expression, string name)
	{
	  return new PropertyAccessExpression(expression, name);
	}

	public static IParenthesesExpression _parens(ISyntaxNode expression)
	{
	  return new ParenthesizedExpression(expression);
	}

	/// <summary>
	/// Type checks are exact matches: a boxed double gives Number, but a boxed int or float is not
	/// a double and goes on to the bool branches. For example _literal(2.5) gives Number,
	/// _literal("a") gives String and _literal(true) gives True.
	/// </summary>
	public static ILiteralExpression _literal(object value)
	{
	  // A null value gives a Null literal, which still stores null as its value.
	  if (value == null)
	  {
		return new LiteralExpression(SyntaxTreeKind.Null, value);
	  }
	  else if (value.GetType() == typeof(string))
	  {
		return new LiteralExpression(SyntaxTreeKind.String, value);
	  }
	  else if (value.GetType() == typeof(double))
	  {
		return new LiteralExpression(SyntaxTreeKind.Number, value);
	  }
	  else if ((bool)value == true)
	  {
		return new LiteralExpression(SyntaxTreeKind.True, value);
	  }
	  else if ((bool)value == false)
	  {
		return new LiteralExpression(SyntaxTreeKind.False, value);
	  }
	  throw new ChartErrorException(ErrorCode.BCL0012, new object[] { value });
	}

	/// <summary>
	/// Returns a new ContextAt each time instead of an IdentifierExpression2.
	/// </summary>
	public static IIdentifierExpression At()
	{
	  return new ContextAt();
	}

	public static IIdentifierExpression _ident(string name)
	{
	  return new IdentifierExpression2(name);
	}
  }
}
