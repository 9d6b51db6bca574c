using System;
using System.Collections.Generic;
using GrapeCity.Enterprise.Data.Expressions.Parser.Trees;

namespace GrapeCity.Enterprise.Data.Expressions {
	/// <summary>
	/// Represents an expression with a cast operator
	/// </summary>
	[Serializable]
	public sealed class IntrinsicCastExpressionInfo : ExpressionInfo {
		/// <summary>
		/// Create an intrinsic cast expression info object
		/// </summary>
		/// <param name="expression">original expression text</param>
		/// <param name="castedExpression">the expression being casted</param>
		/// <param name="resultType">result type of the cast expression</param>
		/// <param name="intrinsicType">type to cast the expression to</param>
		public IntrinsicCastExpressionInfo(string expression, ExpressionInfo castedExpression, ExpressionResultType resultType, IntrinsicType intrinsicType)
			: base(expression, resultType) {
			Value = castedExpression;
			IntrinsicType = intrinsicType;
			// Value and IntrinsicType must be set before this call because the rebuilt text is
			// made from both.
			if(string.IsNullOrEmpty(expression))
				Expression = this.GenerateExpressionString();
		}

		/// <summary>
		/// The expression being casted
		/// </summary>
		public ExpressionInfo Value { get; private set; }

		/// <summary>
		/// Type of cast expression
		/// </summary>
		public IntrinsicType IntrinsicType { get; private set; }

		public override IEnumerable<ExpressionInfo> Children() {
			yield return Value;
		}

		/// <summary>
		/// Whether this counts as an expression follows the casted operand, falling back to the
		/// base rule only when there is no operand.
		/// </summary>
		public override bool IsExpression {
			get {
				return Value != null ? Value.IsExpression : base.IsExpression;
			}
		}

		/// <summary>
		/// Unlike the other nodes, this does not store the rebuilt text into Expression. Example: a
		/// Double cast of x yields "CDbl(x)".
		/// </summary>
		public override string GenerateExpressionString() {
			return string.Format("{0}({1})", FuncName(IntrinsicType), Value.GenerateExpressionString());
		}

		/// <summary>
		/// Each supported cast type maps to its Visual Basic conversion function; any other
		/// IntrinsicType value throws, so a new enum member needs a case here.
		/// </summary>
		private static string FuncName(IntrinsicType type) {
			switch(type) {
				case IntrinsicType.Boolean:
					return "CBool";
				case IntrinsicType.Byte:
					return "CByte";
				case IntrinsicType.Short:
					return "CShort";
				case IntrinsicType.Integer:
					return "CInt";
				case IntrinsicType.Long:
					return "CLng";
				case IntrinsicType.Decimal:
					return "CDec";
				case IntrinsicType.Single:
					return "CSng";
				case IntrinsicType.Double:
					return "CDbl";
				case IntrinsicType.Date:
					return "CDate";
				case IntrinsicType.Char:
					return "CChar";
				case IntrinsicType.String:
					return "CStr";
				case IntrinsicType.Object:
					return "CObj";
				default:
					throw new ArgumentOutOfRangeException();
			}
		}

		public override bool Equals(ExpressionInfo? expression) {
			// no point in checking whether "expression == null" because this method will never be called by a null receiver
			var cast = expression as IntrinsicCastExpressionInfo;
			if(cast == null)
				return false;
			return Equals(IntrinsicType, cast.IntrinsicType) && Equals(Value, cast.Value);
		}

		/// <summary>
		/// Value must be non-null here; Children and GenerateExpressionString make the same
		/// assumption.
		/// </summary>
		public override int GetHashCode() {
			return IntrinsicType.GetHashCode() ^ Value.GetHashCode();
		}
	}
}
