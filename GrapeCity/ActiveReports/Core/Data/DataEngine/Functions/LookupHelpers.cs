/*
 * Recognizes parsed calls to the Lookup function and exposes their positional arguments by role:
 * key, destination key, result and dataset name. AsLookup returns null for any other expression,
 * and the wrapper's getters index the argument array directly, so callers check
 * AllArgumentsSpecified first.
 */
using System;
using System.Linq;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
	internal static class LookupHelpers
	{
		public class Lookup
		{
			private readonly FunctionExpressionInfo _func;
			internal const string Name = "Lookup";

			public Lookup(FunctionExpressionInfo func)
			{
				this._func = func;
			}

			public bool AllArgumentsSpecified
			{
				get { return _func.Arguments.Length == 4; }
			}

			public ExpressionInfo SourceKeyExpression
			{
				get { return _func.Arguments[0]; }
			}

			public ExpressionInfo DestKeyExpression
			{
				get { return _func.Arguments[1]; }
			}

			public ExpressionInfo ResultExpression
			{
				get { return _func.Arguments[2]; }
			}

			public string DataSetName
			{
				// The fourth argument must be a ConstantExpressionInfo, or the cast throws.
				get { return ((ConstantExpressionInfo)_func.Arguments[3]).Value.ToString(); }
			}
		}

		/// <summary>
		/// Convert the expression to <see cref="Lookup"/> if it is a <see cref="FunctionExpressionInfo"/> and represent <see cref="Lookup"/>.
		/// Otherwise, return null.
		/// </summary>
		public static Lookup AsLookup(ExpressionInfo expr)
		{
			var func = expr as FunctionExpressionInfo;
			// The name match ignores case, so "lookup" qualifies too; the argument count is not
			// checked here.
			if (func == null || !string.Equals(func.MethodName, Lookup.Name, StringComparison.OrdinalIgnoreCase))
			{
				return null;
			}

			return new Lookup(func);
		}
	}
}
