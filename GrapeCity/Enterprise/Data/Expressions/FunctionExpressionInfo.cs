using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;

#nullable enable
namespace GrapeCity.Enterprise.Data.Expressions {
	/// <summary>
	/// Represents a function call expression: function_name(arg1, arg2)
	/// </summary>
	[Serializable]
	public sealed class FunctionExpressionInfo : ExpressionInfo {
		// used to determine whether row_var.Fields(exp) should turn into row_var.Item(exp) or row_var!exp
		private static readonly Regex SimpleNameRegex = new Regex(@"^[a-zA-Z]+[\w]*$");

		/// <summary>
		/// Create a new expression info object
		/// </summary>
		/// <param name="expression">original expression text</param>
		/// <param name="resultType">result type of the expression</param>
		/// <param name="qualifier">the qualifier name</param>
		/// <param name="method">the method name</param>
		/// <param name="arguments">the arguments to this method call</param>
		public FunctionExpressionInfo(string expression, ExpressionResultType resultType, ExpressionInfo? qualifier, string method, ExpressionInfo[]? arguments)
			: base(expression, resultType) {
			// Properties are set before the null-or-empty check because GenerateExpressionString
			// reads all three to rebuild the text.
			Arguments = arguments;
			Qualifier = qualifier;
			MethodName = method;
			if(string.IsNullOrEmpty(expression))
				Expression = this.GenerateExpressionString();
		}

		/// <summary>
		/// the qualifier name
		/// </summary>
		public ExpressionInfo? Qualifier { get; private set; }

		/// <summary>
		/// the method name
		/// </summary>
		public string MethodName { get; private set; }

		/// <summary>
		/// the arguments to this method call
		/// </summary>
		public ExpressionInfo[]? Arguments { get; private set; }

		public override IEnumerable<ExpressionInfo> Children() {
			// Arguments must be non-null here; a null Qualifier is appended and then filtered out,
			// so only real children are yielded.
			return Arguments!.Append(Qualifier).Where(x => x != null);
		}

		public override string GenerateExpressionString() {
			// The cast to string relies on a conversion defined on ExpressionInfo; an empty method
			// name with one constant argument is the indexed form qualifier(constant).
			if(!string.IsNullOrEmpty((string?)Qualifier) && MethodName == string.Empty && Arguments!.Length == 1) {
				if(Arguments[0] is ConstantExpressionInfo) {
					string text = Arguments[0].GenerateExpressionString();
					string text2 = Qualifier!.GenerateExpressionString();
					// A constant like "Sales" matches the simple-name pattern and gives row!Sales,
					// while "Unit Price" does not and gives row.Item("Unit Price").
					if(!FunctionExpressionInfo.SimpleNameRegex.IsMatch(text))
						return Expression = text2 + ".Item(\"" + text + "\")";
					return this.Expression = text2 + "!" + text;
				}
			}
			// Example: qualifier Math, method Max, arguments a and b give "Math.Max(a, b)"; no
			// arguments give "Max()".
			Expression = (Qualifier == null ? "" : Qualifier.GenerateExpressionString() + ".") + MethodName + "(";
			if(Arguments!.Length != 0) {
				Expression += Arguments.First().GenerateExpressionString();
				string seed = Arguments.Skip(1).Aggregate(Expression, (current, expressionInfo) => current + ", " + expressionInfo.GenerateExpressionString());
				Expression = seed;
			}
			// closing brace for method call
			return Expression = Expression + ")";
		}

		public override bool Equals(ExpressionInfo? expression) {
			// no point in checking whether "expression == null" because this method will never be called by a null receiver
			var identifier = expression as FunctionExpressionInfo;
			if(identifier == null)
				return false;
			if(!string.Equals(MethodName, identifier.MethodName, StringComparison.OrdinalIgnoreCase))
				return false;
			// Arguments are compared pairwise in order, so calls whose arguments are the same but
			// in a different order are not equal.
			if(Arguments!.Length != identifier.Arguments!.Length || !Equals(Qualifier, identifier.Qualifier))
				return false;
			return Arguments.Zip(identifier.Arguments, Equals).All(t => t);
		}

		/// <summary>
		/// XOR of argument hashes ignores order and cancels equal pairs, so f(a, a) hashes like
		/// f(); this only raises collisions and stays consistent with Equals.
		/// </summary>
		public override int GetHashCode() {
			return (MethodName != null ? StringComparer.OrdinalIgnoreCase.GetHashCode(MethodName) : 0) ^
				(Qualifier != null ? Qualifier.GetHashCode() : 0) ^
				Arguments!.Aggregate(0, (a, b) => a ^ (b != null ? b.GetHashCode() : 0));
		}
	}
}
