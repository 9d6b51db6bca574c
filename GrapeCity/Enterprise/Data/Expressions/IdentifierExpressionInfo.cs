using System;
using System.Collections.Generic;

namespace GrapeCity.Enterprise.Data.Expressions {
	/// <summary>
	/// Represents an identifier ("foo") or qualified identifier ("foo.Bar")
	/// </summary>
	[Serializable]
	public class IdentifierExpressionInfo : ExpressionInfo {
		/// <summary>
		/// Create an identifier expression
		/// </summary>
		/// <param name="expression">expression text</param>
		/// <param name="resultType">result type of the expression</param>
		/// <param name="qualifier">the qualifying expression</param>
		/// <param name="identifier">the identifier</param>
		public IdentifierExpressionInfo(string expression, ExpressionResultType resultType, ExpressionInfo? qualifier, string identifier)
			: base(expression, resultType) {
			Qualifier = qualifier;
			Identifier = identifier;
			// Qualifier and Identifier are assigned first so that an empty source text can be
			// rebuilt from them.
			if(string.IsNullOrEmpty(expression))
				Expression = this.GenerateExpressionString();
		}

		/// <summary>
		/// Create an identifier expression
		/// </summary>
		/// <param name="expression">expression text</param>
		/// <param name="resultType">result type of the expression</param>
		/// <param name="identifier">the identifier</param>
		public IdentifierExpressionInfo(string expression, ExpressionResultType resultType, string identifier)
			: this(expression, resultType, null, identifier) {
		}

		/// <summary>
		/// The qualifying expression
		/// </summary>
		public ExpressionInfo? Qualifier { get; private set; }

		/// <summary>
		/// The identifier
		/// </summary>
		public string Identifier { get; private set; }

		public override IEnumerable<ExpressionInfo> Children() {
			if(Qualifier != null)
				yield return Qualifier;
		}

		public override string GenerateExpressionString() {
			// Rebuilding is recursive, so a chain like a.b.c is produced from the innermost
			// qualifier outward; the result also overwrites Expression.
			Expression = Qualifier != null
				? Qualifier.GenerateExpressionString() + "." + Identifier
				: Identifier;
			return Expression;
		}

		public override bool Equals(ExpressionInfo? expression) {
			// no point in checking whether "expression == null" because this method will never be called by a null receiver
			var identifier = expression as IdentifierExpressionInfo;
			if(identifier == null)
				return false;
			// The identifier is compared with the default string equality, so it is
			// case-sensitive, unlike the method-name comparison in function calls.
			return Equals(identifier.Identifier, Identifier) && Equals(identifier.Qualifier, Qualifier);
		}

		/// <summary>
		/// Both parts may be null and then count as zero, matching the null-tolerant Equals.
		/// </summary>
		public override int GetHashCode() {
			return (Identifier == null ? 0 : Identifier.GetHashCode()) ^
				(Qualifier == null ? 0 : Qualifier.GetHashCode());
		}
	}
}
