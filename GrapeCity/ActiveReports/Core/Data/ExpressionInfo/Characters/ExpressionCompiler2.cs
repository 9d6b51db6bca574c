/*
 * Turns a parsed expression tree into an EvalFn delegate that runs later against an IContext. The
 * public Compile handles empty, literal and invalid input, then passes the tree to the private
 * recursive Compile. That method first offers each non-constant node to the pluggable ICompiler
 * and otherwise dispatches on node type to builders for identifiers, calls, operators, casts and
 * constructors. Names and calls that nothing else resolves go to the context's App object or to
 * DynamicDispatch on the target value. The outermost delegate is wrapped so that an exception
 * other than SecurityException yields Null instead of propagating.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Security;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.Enterprise.Data.Expressions.Parser.Trees;
using GrapeCity.Enterprise.Data.Expressions.Parser.Trees.Expressions;
using GrapeCity.Enterprise.Data.VisualBasicReplacement;

namespace GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters
{
	using ExpressionInfo = GrapeCity.Enterprise.Data.Expressions.ExpressionInfo;

	static partial class ExpressionCompiler2
	{

		/// <summary>
		/// Compiled form of an expression: given a context, it returns the value as a Variant, and
		/// no evaluation work happens until it is called.
		/// </summary>
		public delegate Variant EvalFn(IContext context);

		/// <summary>
		/// The only thing compiled code needs from a context is App, which resolves unqualified
		/// names and calls.
		/// </summary>
		public interface IContext
		{
			IDynamicObject App { get; }
		}

		/// <summary>
		/// Hook for custom compilation: a method returns true and sets o to take over a node, or
		/// returns false so the built-in rules apply. The compiler passes itself as cc, so a hook
		/// can recurse through it.
		/// </summary>
		internal interface ICompiler
		{
			bool Compile(ICompiler cc, ExpressionInfo expression, out EvalFn o);

			bool TryCompileId(ICompiler cc, IdentifierExpressionInfo id, bool scalar, out EvalFn o);
			bool TryCompileFunc(FunctionExpressionInfo functionExpressionInfo, bool scalar, out EvalFn o);
		}

		/// <summary>
		/// Shared result for null, Nothing, invalid and unrecognised expressions.
		/// </summary>
		static readonly EvalFn NullFn = c => Variant.Null;

		public static EvalFn Compile(
			ExpressionInfo expression, ICompiler context = null)
		{
			if (expression == null
				|| expression is NothingExpressionInfo)
			{
				return NullFn;
			}

			// Literal (non-expression) text is parsed by ValueParser each time the delegate runs,
			// not once here.
			if (!expression.IsExpression)
			{
				return c => Variant.FromObject(ValueParser.Parse(expression.Expression));
			}

			if (!expression.IsValid())
			{
				return NullFn;
			}

			// The tree is compiled in scalar mode, and only this outermost delegate gets the
			// exception guard, so a failure anywhere inside aborts the whole evaluation and yields
			// a single Null.
			return CompileEversion(
				Compile(context ?? NullCompiler.Instance, expression, true)
				);
		}

		/// <summary>
		/// Declines every request, so the private Compile always falls through to its built-in
		/// dispatch.
		/// </summary>
		private class NullCompiler : ICompiler
		{
			public static NullCompiler Instance = new NullCompiler();

			public bool Compile(ICompiler cc, ExpressionInfo expression, out EvalFn o)
			{
				o = null;
				return false;
			}

			public bool TryCompileId(ICompiler cc, IdentifierExpressionInfo id, bool scalar, out EvalFn o)
			{
				o = null;
				return false;
			}

			public bool TryCompileFunc(FunctionExpressionInfo functionExpressionInfo, bool scalar, out EvalFn o)
			{
				o = null;
				return false;
			}


		}

		/// <summary>
		/// SecurityException is rethrown so permission failures still surface, while any other
		/// exception thrown during evaluation becomes Variant.Null.
		/// </summary>
		private static EvalFn CompileEversion(EvalFn fn)
		{
			return c =>
			{
				try
				{
					return fn(c);
				}
				catch (SecurityException)
				{
					throw;
				}
				catch (Exception)
				{
					return Variant.Null;
				}
			};
		}

		/// <summary>
		/// scalar decides whether a member read over a collection returns only the first element's
		/// value or all of them.
		/// </summary>
		private static EvalFn Compile(ICompiler cc, ExpressionInfo expression, bool scalar)
		{
			if (expression == null
				|| expression is NothingExpressionInfo)
			{
				return NullFn;
			}

			if (!expression.IsExpression)
			{
				return c => Variant.FromObject(ValueParser.Parse(expression.Expression));
			}

			if (!expression.IsValid())
			{
				return NullFn;
			}

			// The constant is captured once and boxed into a Variant on each call.
			var simpleConst = expression as ConstantExpressionInfo;
			if (simpleConst != null)
			{
				return c => Variant.FromObject(simpleConst.Value);
			}

			EvalFn result;
			// The custom compiler sees every non-constant node before any built-in handling.
			if (cc.Compile(cc, expression, out result))
			{
				return result;
			}

			var id = expression as IdentifierExpressionInfo;
			if (id != null)
			{
				return CompileId(cc, id, scalar);
			}

			var func = expression as FunctionExpressionInfo;
			if (func != null)
			{
				return CompileFunc(cc, func, scalar);
			}

			var compound = expression as CompoundExpressionInfo;
			if (compound != null)
			{
				return CompileCompound(cc, compound);
			}

			var intrinsicCast = expression as IntrinsicCastExpressionInfo;
			if (intrinsicCast != null)
			{
				return CompileIntrinsicCast(cc, intrinsicCast);
			}

			var newExpr = expression as NewExpressionInfo;
			if (newExpr != null)
			{
				return CompileNew(cc, newExpr);
			}

			// Node types not matched above evaluate to Null.
			return NullFn;
		}

		/// <summary>
		/// Formats Date operands as strings, leaving other values untouched. A value whose whole
		/// tick count is its time of day (no date part), or one on the fixed day checked below,
		/// prints as time only ("T"). A value at midnight prints as short date ("d"). Anything else
		/// uses "G" with the current thread culture rather than the App culture.
		/// </summary>
		private static EvalFn WrapAsDateNumber(EvalFn fn)
		{
			return c =>
			{
				var v = fn(c);
				
				if (v.Type != VariantType.Date)
				{
					return v;
				}

				var dt = (DateTime)v.ToObject();
				// Culture comes from App when it implements ICulturedObject, otherwise invariant.
				var culture = (((c?.App) as ExpressionCompiler2.ICulturedObject)?.Culture) ?? CultureInfo.InvariantCulture;

				var ticks = dt.TimeOfDay.Ticks;
				if (ticks == dt.Ticks || (dt.Year == 1899 && dt.Month == 12 && dt.Day == 30))
				{
					return Variant.FromObject(dt.ToString("T", culture));
				}
				else
				{
					if (ticks == 0)
						return Variant.FromObject(dt.ToString("d", culture));
					else
					{
						return Variant.FromObject(dt.ToString("G"));
					}
				}
			};
		}

		private static EvalFn CompileId(ICompiler cc, IdentifierExpressionInfo id, bool scalar)
		{
			var name = id.Identifier;
			// Bracketed identifiers always evaluate to Null, and the custom compiler is never
			// asked about them.
			if (id.Expression.StartsWith("["))
			{
				return NullFn;
			}

			EvalFn result;
			if (cc.TryCompileId(cc, id, scalar, out result))
			{
				return result;
			}

			// A missing qualifier compiles to NullFn, so at run time r is Null and the name is
			// looked up on App.
			var targetFn = Compile(cc, id.Qualifier, scalar);
			return c =>
			{
				var r = targetFn(c);
				// With a null App the lookup yields a null object.
				if (r.IsNull)
				{
					var d = c.App;
					return Variant.FromObject(d?.GetValue(name));
				}
				// Error values pass through unchanged.
				if (r.IsError)
				{
					return r;
				}
				var o = r.ToObject();
				var target = o as IDynamicObject;
				if (target != null)
				{
					return Variant.FromObject(target.GetValue(name));
				}

				// Strings are excluded because they enumerate characters. For any other collection
				// the member is read from each element; with three elements this builds three
				// values, and scalar mode returns only the first (null when the collection is
				// empty).
				var enu = o as IEnumerable;
				if (enu != null && !(o is string))
				{
					var result2 = enu.Cast<object>().Select(v => DynamicDispatch.Invoke(name, v, null)).ToArray();
					if (scalar)
						return Variant.FromObject(result2.FirstOrDefault());

					return Variant.FromObject(result2);
				}

				return Variant.FromObject(DynamicDispatch.Invoke(name, o, null));
			};
		}

		/// <summary>
		/// Resolution order: the custom compiler, then CompileCanonFunc for unqualified calls, then
		/// a run-time call on the evaluated target.
		/// </summary>
		private static EvalFn CompileFunc(
			ICompiler cc, FunctionExpressionInfo functionExpressionInfo, bool scalar)
		{

			var methodName = functionExpressionInfo.MethodName;
			EvalFn result;
			if (cc.TryCompileFunc(functionExpressionInfo, scalar, out result))
			{
				return result;
			}

			if (functionExpressionInfo.Qualifier == null)
			{
				return CompileCanonFunc(cc, functionExpressionInfo, scalar);
			}

			var targetFn = Compile(cc, functionExpressionInfo.Qualifier, scalar);

			// Arguments are compiled once here and evaluated again on every call.
			var args = functionExpressionInfo.Arguments.Select(a => Compile(cc, a, scalar)).ToArray();

			// Contains, in any letter case, gets list and string handling instead of dynamic
			// dispatch.
			if (string.Equals(functionExpressionInfo.MethodName, "Contains", StringComparison.OrdinalIgnoreCase))
			{
				return CompileContains(targetFn, args);
			}

			return c =>
			{
				var target = targetFn(c);
				// A Null target becomes an InvalidArgument error value rather than an exception,
				// and an error target is returned as is.
				switch(target.Type)
				{
					case VariantType.Null:
						return Variant.CreateError("The target of an invocation cannot be null.", ErrorCode.InvalidArgument, null);
					case VariantType.Error:
						return target;
				}

				// Arguments run left to right, only after the target proved usable.
				var argvalues = args.Select(a => a(c).ToObject()).ToArray();
				var o = target.ToObject();
				var value = o as IDynamicObject;
				// Dynamic objects go through CallObjectMethod, and other values are dispatched by
				// method name.
				return (value != null) ? CallObjectMethod(value, methodName, argvalues) : Variant.FromObject(DynamicDispatch.Invoke(methodName, o, argvalues));
			};
		}

		private static EvalFn CompileCanonFunc(ICompiler cc, FunctionExpressionInfo functionExpressionInfo, bool scalar)
		{
			var methodName = functionExpressionInfo.MethodName;
			var args = functionExpressionInfo.Arguments.Select(a => Compile(cc, a, scalar)).ToArray();

			// IIf evaluates the condition, then only the chosen branch, whereas ordinary calls
			// evaluate every argument first. Indexing a missing argument throws, and the outer
			// guard turns that into Null.
			if(string.Equals(methodName, "IIf", StringComparison.OrdinalIgnoreCase))
			{
				return c =>
          (bool)args[0](c)  ? args[1](c) : args[2](c)
				;
			}

      return c =>
			{
				// All arguments are evaluated before App is checked, so they run even when the
				// result is Null.
				var argvalues = args.Select(a => a(c).ToObject()).ToArray();
				if (c.App == null)
					return Variant.Null;
				return CallObjectMethod(c.App, methodName, argvalues);
			};
		}

		/// <summary>
		/// The type name is resolved on every evaluation, and an unknown type gives Null. The
		/// constructor is invoked through DynamicDispatch.InvokeStatic under the name ".ctor".
		/// </summary>
		private static EvalFn CompileNew(ICompiler cc, NewExpressionInfo expr)
		{
			var args = expr.Arguments.Select(a => Compile(cc, a, true)).ToArray();
			return c =>
			{
				var type = FrameworkInvoke.ResolveType(expr.QualifierName);
				if (type == null)
				{
					return Variant.Null;
				}

				var argValues = args.Select(a => a(c).ToObject()).ToArray();
				return Variant.FromObject(DynamicDispatch.InvokeStatic(".ctor", type, argValues));
			};
		}

		/// <summary>
		/// Unary operators compile only the right operand, and binary operators also compile the
		/// left.
		/// </summary>
		private static EvalFn CompileCompound(ICompiler cc, CompoundExpressionInfo compound)
		{
			var right = Compile(cc, compound.InfoRight, true);
			switch (compound.OperatorType)
			{
				case OperatorType.UnaryPlus:
					return c => +(right(c));
				case OperatorType.Negate:
					return c => -right(c);
				case OperatorType.Not:
					return c => !right(c);
				default:
					var left = Compile(cc, compound.InfoLeft, true);
					// When the operator's result type is undefined, DateTime operands are first
					// turned into formatted strings, so the operator sees text instead of a Date
					// value.
					if (compound.ResultType == GrapeCity.Enterprise.Data.Expressions.ExpressionResultType.Undefined)
					{
						if (compound.InfoRight.ResultType == GrapeCity.Enterprise.Data.Expressions.ExpressionResultType.DateTime)
							right = WrapAsDateNumber(right);

						if (compound.InfoLeft.ResultType == GrapeCity.Enterprise.Data.Expressions.ExpressionResultType.DateTime)
							left = WrapAsDateNumber(left);

					}
					switch (compound.OperatorType)
					{
						case OperatorType.UnaryPlus:
							return c => +right(c);
						case OperatorType.Negate:
							return c => -right(c);
						case OperatorType.Not:
							return c => !right(c);
						case OperatorType.Plus:
							return c => left(c) + right(c);
						case OperatorType.Minus:
							return c => left(c) - right(c);
						case OperatorType.Multiply:
							return c => left(c) * right(c);
						case OperatorType.Divide:
							return c => left(c) / right(c);
						case OperatorType.IntegralDivide:
							// Both sides are converted to long, so 7 \ 2 gives 3 and -7 \ 2 gives
							// -3, since C# truncates toward zero. A zero divisor throws, which the
							// guard turns into Null.
							return c => new Variant((long)left(c) / (long)right(c));
						case OperatorType.Concatenate:
							return c =>
							{
								// Each side is formatted with Variant.DateToString in the App
								// culture, or invariant if there is none, and the strings are
								// joined.
								var culture = (((c?.App) as ExpressionCompiler2.ICulturedObject)?.Culture) ?? CultureInfo.InvariantCulture;
								return new Variant(
								  Variant.DateToString(left(c), culture)
								 + Variant.DateToString(right(c), culture)
								);
							};
						case OperatorType.ShiftLeft:
							return c => left(c) << (int)right(c);
						case OperatorType.ShiftRight:
							return c => left(c) >> (int)right(c);
						case OperatorType.Power:
							return c => Variant.Pow(left(c), right(c));
						case OperatorType.Modulus:
							return c => left(c) % right(c);
						case OperatorType.Or:
							return c => Variant.Or(left(c), right(c));
						case OperatorType.OrElse:
							// OrElse and AndAlso short-circuit: the right side is not evaluated
							// when the left decides the result.
							return c => IsActuallyTrue(left(c)) || IsActuallyTrue(right(c)) ? Variant.True : Variant.False;
						case OperatorType.And:
							return c => Variant.And(left(c), right(c));
						case OperatorType.AndAlso:
							return c => IsActuallyTrue(left(c)) && IsActuallyTrue(right(c)) ? Variant.True : Variant.False;
						case OperatorType.Xor:
							return c => Variant.Xor(left(c), right(c));
						case OperatorType.Like:
							return c => new Variant(
								StringType.StrLikeBinary((string)left(c), (string)right(c))
								);
						case OperatorType.Is:
							// Object == compares the unwrapped values by reference identity, not
							// by value.
							return c => new Variant(
								left(c).ToObject() == right(c).ToObject()
								);
						case OperatorType.Equals:
							// Comparisons return the first error operand, and the right side is
							// skipped when the left is an error.
							return c =>
							{
								var l = left(c);
								if (l.IsError)
									return l;
								var r = right(c);
								if (r.IsError)
									return r;
								return new Variant(l == r);
							};
						case OperatorType.NotEquals:
							return c =>
							{
								var l = left(c);
								if (l.IsError)
									return l;
								var r = right(c);
								if (r.IsError)
									return r;
								return new Variant(l != r);
							};
						case OperatorType.LessThan:
							return c =>
							{
								var l = left(c);
								if (l.IsError)
									return l;
								var r = right(c);
								if (r.IsError)
									return r;
								return new Variant(l < r);
							};
						case OperatorType.LessThanEquals:
							return c =>
							{
								var l = left(c);
								if (l.IsError)
									return l;
								var r = right(c);
								if (r.IsError)
									return r;
								return new Variant(l <= r);
							};
						case OperatorType.GreaterThan:
							return c =>
							{
								var l = left(c);
								if (l.IsError)
									return l;
								var r = right(c);
								if (r.IsError)
									return r;
								return new Variant(l > r);
							};
						case OperatorType.GreaterThanEquals:
							return c =>
							{
								var l = left(c);
								if (l.IsError)
									return l;
								var r = right(c);
								if (r.IsError)
									return r;
								return new Variant(l >= r);
							};
						default:
							// Thrown while compiling, outside the evaluation guard, so the caller
							// of Compile receives the exception.
							throw new ArgumentOutOfRangeException();
					}
			}
		}

		/// <summary>
		/// Strings are rejected with an exception instead of being read as Boolean, and other types
		/// use Variant's bool conversion. Inside a compiled expression the exception ends as Null
		/// through the outer guard.
		/// </summary>
		private static bool IsActuallyTrue(Variant v)
		{
			if (v.Type == VariantType.String)
				throw new InvalidOperationException();

			return (bool)v;
		}

		private static EvalFn CompileIntrinsicCast(
			ICompiler cc, IntrinsicCastExpressionInfo intrinsicCast)
		{
			var val = Compile(cc, intrinsicCast.Value, true);
			switch (intrinsicCast.IntrinsicType)
			{
				case IntrinsicType.Boolean:
					return cp => new Variant((bool)val(cp));
				case IntrinsicType.Byte:
				case IntrinsicType.Short:
				case IntrinsicType.Integer:
					// Byte, Short and Integer all produce an int.
					return cp => new Variant((int)val(cp));
				case IntrinsicType.Long:
					return cp => new Variant((long)val(cp));
				case IntrinsicType.Decimal:
					return cp => new Variant((decimal)val(cp));
				case IntrinsicType.Single:
				case IntrinsicType.Double:
					// Single and Double both produce a double.
					return cp => new Variant((double)val(cp));
				case IntrinsicType.Date:
					return cp => new Variant((DateTime)val(cp));
				case IntrinsicType.Char:
					// A string gives its first character as a one-character string, and an empty
					// string gives Null. Other values go through Convert.ToChar.
					return cp =>
					{
						var result = val(cp);
						if (result.Type == VariantType.String)
						{
							var s = result.ToString();
							if (s.Length > 0)
								return new Variant(s.Substring(0, 1));
							return Variant.Null;
						}
						return new Variant(Convert.ToChar(result.ToObject()));
					};
				case IntrinsicType.String:
					return cp => new Variant((string)val(cp));
				case IntrinsicType.Object:
					// Object returns the operand's delegate unchanged.
					return val;
				default:
					throw new ArgumentOutOfRangeException();
			}
		}

		/// <summary>
		/// A non-null result from Invoke is returned directly. A null result, including a method
		/// that really returns null, falls back to reading a member of the same name and invoking
		/// that with an empty name. If the member is missing, the result is Null.
		/// </summary>
		private static Variant CallObjectMethod(IDynamicObject d, string name, object[] argvalues)
		{
			var result = d.Invoke(name, argvalues);
			if (result != null)
			{
				return Variant.FromObject(result);
			}

			var d2 = d.GetValue(name);
			if (d2 == null)
			{
				return Variant.Null;
			}

			var dynamicTarget = d2 as IDynamicObject;
			return Variant.FromObject(
				dynamicTarget != null
				   ? dynamicTarget.Invoke(String.Empty, argvalues)
				   : DynamicDispatch.Invoke(string.Empty, d2, argvalues));
		}

		/// <summary>
		/// The target must be non-null and there must be at least one argument; otherwise an
		/// InvalidArgument error is returned. For an IList the code tests IndexOf of the first
		/// argument, and for a string it does an ordinal substring test on the argument's ToString.
		/// Any other type gives an InvalidOperation error, and extra arguments are evaluated but
		/// ignored.
		/// </summary>
		private static EvalFn CompileContains(EvalFn targetFn, EvalFn[] args)
		{
			return c =>
			{
				var target = targetFn(c);
				if (target.IsNull)
				{
					return Variant.CreateError("The object for which Contains was called can't be null.", ErrorCode.InvalidArgument, null);
				}

				var argvalues = Array.ConvertAll(args, a => a(c).ToObject());

				if (argvalues.Length == 0)
				{
				    return Variant.CreateError("The object that Contains is missing.", ErrorCode.InvalidArgument, null);
				}

				var o = target.ToObject();
				var t = o as IList;
				if (t != null)
				{
					return new Variant(t.IndexOf((argvalues[0])) > -1);
				}

				var t2 = o as String;
				if (t2 != null)
				{
					return new Variant(t2.Contains((argvalues[0]).ToString()));
				}

				return Variant.CreateError("The undefined type of the object for which Contains is called", ErrorCode.InvalidOperation, null);
			};
		}

    /// <summary>
    /// When App implements this, date formatting and concatenation use its Culture instead of
    /// invariant.
    /// </summary>
    internal interface ICulturedObject : IDynamicObject
    {
			CultureInfo Culture { get; }
    }
	}
}
