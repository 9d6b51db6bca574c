using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.Enterprise.Data.Expressions.Tools;

#nullable enable
namespace GrapeCity.Enterprise.Data.Expressions {
	/// <summary>
	/// Represents a function call expression: function_name(arg1, arg2)
	/// </summary>
	[Serializable]
	public class NewExpressionInfo : ExpressionInfo {
		private readonly string _qualifierName;
		private readonly ExpressionInfo[]? _arguments;

		public string QualifierName {
			get {
				return _qualifierName;
			}
		}
		/// <summary>
		/// Create a new expression info object
		/// </summary>
		/// <param name="expression">original expression text</param>
		/// <param name="resultType">result type of the expression</param>
		/// <param name="qualifierName">the qualifier name</param>
		/// <param name="arguments">the arguments to this method call</param>
		public NewExpressionInfo(string expression, ExpressionResultType resultType, string qualifierName, ExpressionInfo[]? arguments)
			: base(expression, resultType) {
			// Unlike the other nodes, the source text is not rebuilt when empty; callers get it
			// only by calling GenerateExpressionString.
			_qualifierName = qualifierName;
			_arguments = arguments;
		}

		/// <summary>
		/// the arguments to this method call
		/// </summary>
		public ExpressionInfo[]? Arguments {
			get {
				return _arguments;
			}
		}

		/// <summary>
		/// Arguments must be non-null; unlike a function call, there is no qualifier child to add.
		/// </summary>
		public override IEnumerable<ExpressionInfo> Children() {
			return _arguments!;
		}

		public override string GenerateExpressionString() {
			// Example: qualifier name Foo with arguments 1 and x gives "Foo(1, x)"; no arguments
			// give "Foo()".
			Expression = QualifierName + "(";
			if(_arguments!.Length != 0) {
				Expression += Arguments!.First().GenerateExpressionString();
				var seed = Arguments!.Skip(1)
					.Aggregate(Expression, (current, expressionInfo) => current + ", " + expressionInfo.GenerateExpressionString());
				Expression = seed;
			}
			// closing brace for method call
			return Expression = Expression + ")";
		}

		public override bool Equals(ExpressionInfo? expression) {
			// no point in checking whether "expression == null" because this method will never be called by a null receiver
			var identifier = expression as NewExpressionInfo;
			if(identifier == null)
				return false;
			// The qualifier name is compared case-sensitively, while function method names are
			// compared ignoring case.
			if(!Equals(this._qualifierName, identifier._qualifierName))
				return false;
			// The ZipEx extension is used here instead of Zip, after an explicit
			// argument-count check.
			if(Arguments!.Length != identifier.Arguments!.Length)
				return false;
			return Arguments!.ZipEx(identifier.Arguments, Equals).All(t => t);
		}

		/// <summary>
		/// As with function calls, XOR makes the hash independent of argument order.
		/// </summary>
		public override int GetHashCode() {
			return _qualifierName.GetHashCode() ^
				_arguments!.Aggregate(0, (a, b) => a ^ (b != null ? b.GetHashCode() : 0));
		}
	}
}
