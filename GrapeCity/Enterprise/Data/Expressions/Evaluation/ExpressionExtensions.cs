using System;
using System.Globalization;
using GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters;

namespace GrapeCity.Enterprise.Data.Expressions.Evaluation
{
	public static class ExpressionExtensions
	{
		/// <summary>
		/// Ecaluates expression using constant reducer.
		/// </summary>
		/// <param name="expression">Expression.</param>
		/// <param name="takeTypeFromExpression">Parse the expression object itself instead of its text.</param>
		/// <returns>Object that represents value of the expression.</returns>
		public static object EvalConst(this ExpressionInfo expression, bool takeTypeFromExpression = false)
		{
			// Null and invalid expressions both fold to null rather than throwing.
			if (expression is null || !expression.IsValid())
			{
				return null;
			}

			// Plain (non-expression) text is parsed as a literal value instead of being compiled.
			if (!expression.IsExpression)
			{
				if (!takeTypeFromExpression)
				{
					return ValueParser.Parse(expression.Expression);
				}

				return ValueParser.Parse(expression);
			}

			// Constant and Nothing expressions short-circuit without compiling.
			var value = expression as ConstantExpressionInfo;
			if (value != null)
			{
				return value.Value;
			}

			if (expression is NothingExpressionInfo)
			{
				return null;
			}

			// Folding runs against the global context, so it only yields a value when nothing
			// outside the expression is needed.
			return ExpressionCompiler2.Compile(expression, null)(
				ExpressionCompiler2.EvalContext.Global).ToObject();
		}

		/// <summary>
		/// Ecaluates expression and return a result as a string.
		/// </summary>
		/// <param name="expression">Expression</param>
		/// <returns>Object that represents value of the expression.</returns>
		public static string EvalConstString(this ExpressionInfo expression)
		{
			var value = expression.EvalConst();

			// Errors fold to null like missing values; other values are formatted with the
			// invariant culture, so output does not depend on the current thread culture.
			return value is null || value is VariantError
				? null
				: Convert.ToString(value, CultureInfo.InvariantCulture);
		}

		/// <summary>
		/// Evaluates expression using virtual machine.
		/// </summary>
		/// <param name="expression">Expression.</param>
		/// <param name="context">Context</param>
		public static Variant Evaluate(this ExpressionInfo expression, IDynamicObject context)
		{
			// Mirrors EvalConst, but wraps results in Variant and compiles against the caller's
			// context.
			if (expression is null || !expression.IsValid())
			{
				return Variant.Null;
			}

			if (!expression.IsExpression)
			{
				return Variant.FromObject(ValueParser.Parse(expression.Expression));
			}

			var value = expression as ConstantExpressionInfo;
			if (value != null)
			{
				return Variant.FromObject(value.Value);
			}

			if (expression is NothingExpressionInfo)
			{
				return Variant.Null;
			}

			return ExpressionCompiler2.Compile(expression, null)(new Context(context));
		}

		/// <summary>
		/// Adapts the caller's dynamic object to the compiler's context, exposing it as App.
		/// </summary>
		private class Context : ExpressionCompiler2.IContext
		{
			public Context(IDynamicObject externalContext)
			{
				App = externalContext;
			}

			public IDynamicObject App { get; }
		}
	}
}
