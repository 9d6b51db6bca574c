/*
 * Models an operator node in an expression tree: an operator kind plus optional left and right
 * operand nodes, with unary operators using only the right one. When no source text is supplied,
 * the constructor builds it by calling GenerateExpressionString, which recurses through the
 * operands and wraps every operation in parentheses. Constancy, child enumeration, equality and
 * hashing all come from the operator and the operands rather than from the stored text, so two
 * nodes with different text but the same structure compare equal.
 */
using System;
using System.Collections.Generic;

using GrapeCity.Enterprise.Data.Expressions.Parser.Trees.Expressions;

namespace GrapeCity.Enterprise.Data.Expressions
{
	/// <summary>
	/// Expression composed of an operator and its operand expressions.
	/// </summary>
	[Serializable]
	public sealed class CompoundExpressionInfo : ExpressionInfo
	{
		/// <summary>
		/// Initializes a new instance of CompoundExpressionInfo class.
		/// </summary>
		/// <param name="expression">Expression string.</param>
		/// <param name="resultType">Expression Result Type.</param>
		public CompoundExpressionInfo(string expression, ExpressionResultType resultType, ExpressionInfo infoLeft, ExpressionInfo infoRight, OperatorType operatorType)
			: base(expression, resultType)
		{
			InfoLeft = infoLeft;
			InfoRight = infoRight;
			OperatorType = operatorType;
			// Text passed in that is not null or empty is kept as given; only missing text is
			// rebuilt from the tree.
			if (string.IsNullOrEmpty(expression))
			{
				// GenerateExpressionString already assigns Expression itself, so this stores the
				// same string a second time.
				Expression = GenerateExpressionString();
			}
		}

		/// <summary>
		/// For UnaryPlus, Negate and Not the text generator reads only InfoRight, so this may be
		/// null for those operators.
		/// </summary>
		public ExpressionInfo InfoLeft { get; private set; }

		public ExpressionInfo InfoRight { get; private set; }

		/// <summary>
		/// Selects both the symbol and the arity used in GenerateExpressionString; values outside
		/// the listed cases make generation throw.
		/// </summary>
		public OperatorType OperatorType { get; private set; }

		/// <summary>
		/// Returns enumerator for children of node.
		/// </summary>
		/// <returns>Enumerator for children of node.</returns>
		public override IEnumerable<ExpressionInfo> Children()
		{
			// Null operands are skipped, so a unary node with no left operand yields exactly one
			// child.
			if (InfoLeft != null)
			{
				yield return InfoLeft;
			}
			if (InfoRight != null)
			{
				yield return InfoRight;
			}
		}

		/// <summary>
		/// Used to define if expression represents constant, variable or actual expression.
		/// </summary>
		public override bool IsConstant
		{
			get
			{
				// A missing operand counts as constant, so Negate over a constant yields true, and
				// a node with both operands null is constant as well.
				return (InfoLeft == null || InfoLeft.IsConstant) && (InfoRight == null || InfoRight.IsConstant);
			}
		}

		/// <summary>
		/// Generates string expression according to nested expressions of this expression and assigns it to Expression property.
		/// </summary>
		/// <returns>String expression.</returns>
		public override string GenerateExpressionString()
		{
			// Each case recurses into its operands and wraps the result in parentheses, so Plus
			// over "a" and "b" gives "(a + b)", and Negate over that gives "(-(a + b))".
			switch (OperatorType)
			{
				case OperatorType.UnaryPlus:
					// Unary cases read only InfoRight; a binary case whose InfoLeft is null would
					// throw when dereferencing it.
					Expression = string.Format("(+{0})", InfoRight.GenerateExpressionString());
					break;
				case OperatorType.Negate:
					Expression = string.Format("(-{0})", InfoRight.GenerateExpressionString());
					break;
				case OperatorType.Not:
					Expression = string.Format("(Not {0})", InfoRight.GenerateExpressionString());
					break;
				case OperatorType.Plus:
					Expression = string.Format("({0} + {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.Minus:
					Expression = string.Format("({0} - {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.Multiply:
					Expression = string.Format("({0} * {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.Divide:
					Expression = string.Format("({0} / {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.IntegralDivide:
					// The doubled backslash in the C# literal emits one backslash, the symbol
					// written for IntegralDivide.
					Expression = string.Format("({0} \\ {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.Concatenate:
					Expression = string.Format("({0} & {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.ShiftLeft:
					Expression = string.Format("({0} << {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.ShiftRight:
					Expression = string.Format("({0} >> {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.Power:
					Expression = string.Format("({0} ^ {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.Modulus:
					Expression = string.Format("({0} Mod {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.Or:
					Expression = string.Format("({0} Or {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.OrElse:
					Expression = string.Format("({0} OrElse {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.And:
					Expression = string.Format("({0} And {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.AndAlso:
					Expression = string.Format("({0} AndAlso {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.Xor:
					Expression = string.Format("({0} Xor {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.Like:
					Expression = string.Format("({0} Like {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.Is:
					Expression = string.Format("({0} Is {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.Equals:
					Expression = string.Format("({0} = {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.NotEquals:
					Expression = string.Format("({0} <> {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.LessThan:
					Expression = string.Format("({0} < {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.LessThanEquals:
					Expression = string.Format("({0} <= {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.GreaterThan:
					Expression = string.Format("({0} > {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				case OperatorType.GreaterThanEquals:
					Expression = string.Format("({0} >= {1})", InfoLeft.GenerateExpressionString(), InfoRight.GenerateExpressionString());
					break;
				default:
					// Reached for any operator not listed above, including from the constructor
					// when it was given no text.
					throw new ArgumentOutOfRangeException();
			}
			// Returning the stored field lets parent nodes embed exactly the text this node just
			// assigned.
			return Expression;
		}

		/// <summary>
		/// Returns whether this object is equal to the given object.
		/// </summary>
		public override bool Equals(ExpressionInfo expression)
		{
			// A null argument or any other node kind is never equal to a compound node.
			var result = expression as CompoundExpressionInfo;
			if (result == null)
			{
				return false;
			}
			if (OperatorType == result.OperatorType)
			{
				// object.Equals treats two null operands as equal and otherwise calls the
				// operand's own Equals, so the comparison walks the whole subtree; the Expression
				// text is not compared.
				if (object.Equals(InfoLeft, result.InfoLeft))
				{
					return object.Equals(InfoRight, result.InfoRight);
				}
			}
			return false;
		}

		/// <summary>
		/// Returns the hash code for this instance.
		/// </summary>
		public override int GetHashCode()
		{
			// Null operands contribute 0 to the XOR; if both operands hash to the same value, for
			// example the same node used on both sides, they cancel and only the operator's hash
			// remains.
			return OperatorType.GetHashCode() ^ (InfoLeft != null ? InfoLeft.GetHashCode() : 0) ^ (InfoRight != null ? InfoRight.GetHashCode() : 0);
		}
	}
}
