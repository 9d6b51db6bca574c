/*
 * Compiles parsed expression trees into EvalFn delegates that are built once and then run many
 * times against an IContext. The context supplies the current rows and an application object that
 * resolves names and functions the compiler does not handle itself. Compile screens null, literal
 * and invalid input, then CompileInternal dispatches on node kind to helpers; each helper closes
 * over the already compiled delegates of its child nodes. Arguments that act as settings, such as
 * aggregate indexes or field names, are evaluated once while compiling by calling their delegate
 * with a null context, so they must be constants. Aggregates walk the contexts that
 * GetScopeContexts builds and can cache their results in a parent context. Lookups call back into
 * a lookup store with key and result delegates that are compiled on first use.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.Linq;
using System.Security;
using GrapeCity.ActiveReports.Core.Data.DataEngine.Functions;
using GrapeCity.Enterprise.Data.DataEngine.Aggregates;
using GrapeCity.Enterprise.Data.DataEngine.Expressions;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.Enterprise.Data.Expressions.Parser.Trees;
using GrapeCity.Enterprise.Data.Expressions.Parser.Trees.Expressions;
using GrapeCity.Enterprise.Data.VisualBasicReplacement;

namespace GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation
{
	/// <summary>
	/// Provides a compilation of ExpressionInfo objects into CLR delegates.
	/// </summary>
	public static class Eval
	{
		/// <summary>
		/// Shared context with no rows and no application object, so identifiers and functions that
		/// need App evaluate to null under it.
		/// </summary>
		public static readonly IContext GlobalContext = new NoDataContext(null);

		#region Public API

		/// <summary>
		/// Represents a compiled version of <see cref="ExpressionInfo"/>.
		/// </summary>
		public delegate Variant EvalFn(IContext context);

		/// <summary>
		/// The only thing a compiled delegate receives; helpers probe it for the optional
		/// interfaces below and fall back to null or zero when it lacks one.
		/// </summary>
		public interface IContext
		{
			/// <summary>
			/// Rows the expression sees: one row for a record context, many for an aggregate scope,
			/// none for a no-data context.
			/// </summary>
			RecordSet Data { get; }

			/// <summary>
			/// Resolves identifiers, functions and culture that the compiler leaves to run time;
			/// many delegates return null when it is null.
			/// </summary>
			IExpressionContext App { get; }
		}

		/// <summary>
		/// Read by RowNumber(); a context without it makes that function return null.
		/// </summary>
		internal interface IRowNumberContext
		{
			Variant GetRowNumber();
		}

		/// <summary>
		/// SetData replaces the record a RecordContext exposes, so one context object can be
		/// pointed at successive rows.
		/// </summary>
		internal interface IMutableContext : IContext
		{
			void SetData(Record record);
		}

		/// <summary>
		/// Links a per-record context to the context of its enclosing scope; MakeAggregate uses the
		/// parent's Cache and rows instead of the single current record.
		/// </summary>
		internal interface IContextWithParent
		{
			IContextWithCache ParentContext { get; }
		}

		/// <summary>
		/// Lookup and LookupSet delegates return null unless the context exposes a non-null store
		/// through this interface.
		/// </summary>
		internal interface ILookupContext
		{
			ILookupStore<ExpressionInfo> LookupStore { get; }
		}

		/// <summary>
		/// CompileLookupFn passes the destination key expression as indexId and a keyFn that
		/// evaluates that expression on a candidate record. A null result means no match.
		/// LookupRecords is the many-match form used by LookupSet.
		/// </summary>
		internal interface ILookupStore<TIndexKey>
		{
			Record LookupRecord(string dataSetName, TIndexKey indexId, Func<Record, Variant> keyFn, Variant key);

			IEnumerable<Record> LookupRecords(string dataSetName, Func<Record, Variant> keyFn, Variant key);
		}

		/// <summary>
		/// Data is always RecordSet.Empty; CompileNonIndexedConstField tests for this type to
		/// return null instead of a field-not-found error.
		/// </summary>
		private sealed class NoDataContext : IContext
		{
			public NoDataContext(IExpressionContext app)
			{
				App = app;
			}

			public RecordSet Data => RecordSet.Empty;

			public IExpressionContext App { get; }
		}

		/// <summary>
		/// Context for a single record, created for each row of an aggregate scope and for a
		/// caller's own record. Data wraps the record as a one-row set. It carries an optional
		/// parent and lookup store.
		/// </summary>
		private sealed class RecordContext : IMutableContext, IRecordContext, IContextWithParent, ILookupContext
		{
			private readonly IContextWithCache _parent;
			private readonly ILookupStore<ExpressionInfo> _lookupStore;

			internal RecordContext(Record record, IContext parentContext, IExpressionContext app = null, ILookupStore<ExpressionInfo> lookupStore = null)
			{

				// The cast yields null for a parent that has no cache, such as another
				// RecordContext or a NoDataContext; MakeAggregate then evaluates over this
				// context's own row.
				_parent = parentContext as IContextWithCache;
				_lookupStore = lookupStore;
				App = app;
				Record = record;
			}

			/// <summary>
			/// A row-level context sees at most one record, which is why aggregates prefer the
			/// parent's rows when a parent is set.
			/// </summary>
			public RecordSet Data => RecordSet.SingleRowOrEmpty(Record);

			public IExpressionContext App { get; }

			/// <summary>
			/// Mutates in place, so any code holding this context sees the new record on its next
			/// evaluation.
			/// </summary>
			public void SetData(Record record) => Record = record;

			public Record Record { get; private set; }

			ILookupStore<ExpressionInfo> ILookupContext.LookupStore => _lookupStore;

			IContextWithCache IContextWithParent.ParentContext => _parent;
		}

		/// <summary>
		/// GetFields reads Record directly from contexts implementing this, before trying other
		/// context kinds.
		/// </summary>
		internal interface IRecordContext
		{
			Record Record { get; }
		}

		/// <summary>
		/// Context over a whole record set. It carries a fixed row number and an optional lookup
		/// store, and through IContextWithCache it also owns the aggregate cache that its child
		/// RecordContexts share.
		/// </summary>
		private sealed class Context : IContextWithCache, IRowNumberContext, ILookupContext
		{
			private readonly int _rowNumber;
			private readonly ILookupStore<ExpressionInfo> _lookupStore;
			internal Context(RecordSet records, IExpressionContext app = null, ILookupStore<ExpressionInfo> lookupStore = null, int rowNumber = 0)
			{
				// Fixed when the context is built; GetRowNumber returns it unchanged for every
				// evaluation.
				_rowNumber = rowNumber;
				_lookupStore = lookupStore;
				Data = records;
				App = app;
			}

			public RecordSet Data { get; }

			public IExpressionContext App { get; }

			public Variant GetRowNumber() => new Variant(_rowNumber);

			ILookupStore<ExpressionInfo> ILookupContext.LookupStore => _lookupStore;

			/// <summary>
			/// Starts null; MakeAggregate creates the dictionary on first use and fills it, so
			/// cached results live as long as this context object.
			/// </summary>
			Dictionary<EvalFn, Variant> IContextWithCache.Cache { get; set; }
		}

		/// <summary>
		/// Cache maps an aggregate's first argument delegate to the result computed over the
		/// context's rows.
		/// </summary>
		internal interface IContextWithCache : IContext
		{
			Dictionary<EvalFn, Variant> Cache { get; set; }
		}


		/// <summary>
		/// Represents a services provider that is required to compile ExpressionInfo object.
		/// </summary>
		public sealed class CompileContext : IAggregateDataProvider
		{
			/// <summary>
			/// A dictionary that is used for translating field names into field indices.
			/// </summary>
			public IDictionary<string, int> FieldNameIndex { get; set; }

			/// <summary>
			/// Null when the public constructor is used, in which case GetAggregateFunction falls
			/// back to NoAggregate.
			/// </summary>
			private readonly IAggregateDataProvider _aggregateDataProvider;

			/// <summary>
			/// Initializes a new instance of the class.
			/// </summary>
			public CompileContext()
			{
			}

			/// <summary>
			/// Used by the lookup compilers to bind field names to the field index of the looked-up
			/// data set's record.
			/// </summary>
			internal CompileContext(IDictionary<string, int> fieldNameIndex, IAggregateDataProvider aggregateDataProvider)
			{
				_aggregateDataProvider = aggregateDataProvider;
				FieldNameIndex = fieldNameIndex;
			}

			/// <summary>
			/// Delegates to the provider when one is set and falls back to NoAggregate both when
			/// there is none and when the provider returns null.
			/// </summary>
			public AggregateFunction GetAggregateFunction(string fieldName)
			{
				return _aggregateDataProvider?.GetAggregateFunction(fieldName) ??
					   AggregateDataProviderExtension.NoAggregate;
			}
		}

		#endregion Public API

		/// <summary>
		/// Returned for null or Nothing expressions, unknown node kinds and, below the top level,
		/// invalid subexpressions.
		/// </summary>
		private static readonly EvalFn NullFn = _ => Variant.Null;
		/// <summary>
		/// Only the top-level Compile returns this error; an invalid nested node compiles to NullFn
		/// instead.
		/// </summary>
		private static readonly EvalFn InvalidFn = _ => InvalidExpressionError;
		private static readonly Variant InvalidExpressionError = Variant.CreateError(
			"The given expression is not valid.", ErrorCode.InvalidSyntax);

		private static readonly Variant UnknownError = Variant.CreateError(
			"Exception occurred", ErrorCode.Unknown);

		private static readonly Variant NullTarget = Variant.CreateError(
			"The target of an invocation cannot be null.", ErrorCode.NullConst);

		private static readonly Variant ComparisonError = Variant.CreateError(
			"Cannot compare values.", ErrorCode.Incompatible);

		/// <summary>
		/// Builds a new error Variant per call so the message carries the field name.
		/// </summary>
		private static Variant FieldNotFound(string name)
		{
			return Variant.CreateError("Field '" + name + "' not found.", ErrorCode.FieldNotFound);
		}

		#region Compiler


		/// <summary>
		/// Compiles an ExpressionInfo object into a function.
		/// </summary>
		/// <param name="expression">ExpressionInfo to compile.</param>
		/// <param name="context">Additional information used during compilation.</param>
		public static EvalFn Compile(ExpressionInfo expression, CompileContext context = null)
        {
            // Guards run in this order so an absent expression yields null before IsExpression or
            // IsValid are consulted.
            if (expression == null || expression is NothingExpressionInfo)
                return NullFn;

            // Text that is not an expression is a literal: "TRUE" or "false" in any letter case
            // become booleans, and anything else, such as "Yes", stays a string.
            if (!expression.IsExpression)
                return CompileConst(LiteralParse(expression.Expression));

            if (!expression.IsValid()) // inner expression could be invalid
                return InvalidFn;

            // Only the outermost delegate is wrapped, so exceptions from nested delegates surface
            // here; scalar true makes member access on a collection yield its first element's
            // value.
            return Safe(CompileInternal(context, expression, scalar: true));
        }

        /// <summary>
        /// Recursive entry for child nodes. Field references are resolved before the type tests, so
        /// a node that resolves to a field compiles to a field lookup. This holds even when the
        /// node is an identifier or function call.
        /// </summary>
        private static EvalFn CompileInternal(CompileContext cc, ExpressionInfo expression, bool scalar)
        {
            if (expression == null || expression is NothingExpressionInfo)
                return NullFn;
            if (!expression.IsExpression)
                return CompileConst(LiteralParse(expression.Expression));
            // Unlike Compile, an invalid child yields null rather than the invalid-expression
            // error.
            if (!expression.IsValid()) // inner expression could be invalid
                return NullFn;

            if (expression is ConstantExpressionInfo constInfo)
                return CompileConst(constInfo.Value);

            {
                // A non-null result is used as the expression that gives the field name, as
                // CompileField expects.
                var fieldReference = expression.ResolveFieldReference();
                if (fieldReference != null)
                {
                    return CompileField(cc, fieldReference);
                }
            }

            if (expression is IdentifierExpressionInfo identInfo)
                return CompileId(cc, identInfo, scalar);

            if (expression is FunctionExpressionInfo funcInfo)
                return CompileFunc(cc, funcInfo, scalar);

            if (expression is CompoundExpressionInfo opInfo)
                return CompileOp(cc, opInfo);

            if (expression is IntrinsicCastExpressionInfo castInfo)
                return CompileCast(cc, castInfo);

            if (expression is NewExpressionInfo newExprInfo)
                return CompileCtor(cc, newExprInfo);

            // Node kinds not handled above evaluate to null rather than failing compilation.
            return NullFn;
        }

        /// <summary>
        /// Creates a context that has no data.
        /// </summary>
        public static IContext CreateContext( IExpressionContext app)
        {
            // No-data context carrying only the application object, for expressions that need App
            // but no rows.
            return new NoDataContext(app);
        }

        /// <summary>
        /// Creates a context based on a RecordSet.
        /// </summary>
        internal static IContext CreateContext(RecordSet records, IExpressionContext app = null)
        {
            return new Context(records, app, null, 0);
        }

        /// <summary>
        /// Creates a context based on a RecordSet.
        /// </summary>
        internal static IContext CreateContext(RecordSet records, IExpressionContext app, ILookupStore<ExpressionInfo> lookupStore)
        {
            return new Context(records, app, lookupStore, 0);
        }

        /// <summary>
        /// Creates a context based on a Record.
        /// </summary>
        public static IContext CreateContext(Record record, IExpressionContext expressionContext)
        {
	        // An empty record gets a no-data context, so constant field references evaluate to
	        // null there instead of a field-not-found error.
	        if (record != Record.Empty)
	        {
		        // Builds a RecordContext with no parent and no lookup store, so aggregates see
		        // only this record.
		        var ctx = CreateContext(record, null, expressionContext, null);
				return ctx;
			}

	        return CreateContext(expressionContext);
		}

        /// <summary>
        /// The parent only affects aggregates if it implements IContextWithCache; any other parent
        /// is dropped by RecordContext.
        /// </summary>
        internal static IContext CreateContext(Record record, IContext parentContext = null, IExpressionContext app = null, ILookupStore<ExpressionInfo> lookupStore = null)
        {
            return new RecordContext(record, parentContext, app, lookupStore);
        }

        /// <summary>
        /// Creates a context based on a Record
        /// </summary>
        internal static IContext CreateContext(Record record, IExpressionContext app, ILookupStore<ExpressionInfo> lookupStore, int rowNumber = 0)
        {
            // Wraps one record in a full Context rather than a RecordContext, so RowNumber and
            // nested lookups work; the lookup delegates use this overload for candidate and
            // matched records.
            return new Context(RecordSet.SingleRowOrEmpty(record), app, lookupStore, rowNumber);
        }

        #endregion Compiler

        #region CompilerHelperFunctions

        /// <summary>
        /// The value is captured once and converted to a Variant on each evaluation.
        /// </summary>
        private static EvalFn CompileConst(object value)
        {
            return _ => Variant.FromObject(value);
        }

        private static object LiteralParse(string s)
        {
            if (string.Equals(s, bool.FalseString, StringComparison.OrdinalIgnoreCase))
                return false;
            if (string.Equals(s, bool.TrueString, StringComparison.OrdinalIgnoreCase))
                return true;
            return s;
        }

        /// <summary>
        /// DataEngineException, SecurityException and DataException propagate to the caller; every
        /// other exception becomes the UnknownError Variant.
        /// </summary>
        private static EvalFn Safe(EvalFn fn)
        {
            return ctx =>
            {
                try
                {
                    return fn(ctx);
                }
                catch (DataEngineException)
                {
                    throw;
                }
                catch (SecurityException)
                {
                    throw;
                }
                catch (DataException)
                {
                    throw;
                }
                catch (Exception)
                {
                    return UnknownError;
                }
            };
        }

        /// <summary>
        /// Used only by comparison operators whose operand is statically typed Date; values that
        /// are not DateTime at run time pass through unchanged.
        /// </summary>
        private static EvalFn ConvertDateTimeToString(EvalFn fn)
        {
            return ctx =>
            {
                var val = fn(ctx);
                if (val.Type != VariantType.DateTime)
                    return val;
                var dt = (DateTime)val.ToObject();
                // Falls back to the invariant culture when there is no context or App.
                var culture = ctx?.App?.Culture ?? CultureInfo.InvariantCulture;
                var t = dt.TimeOfDay.Ticks;

                // t equal to all ticks means the date part is 0001-01-01; a 1899-12-30 date is
                // also treated as time-only. E.g. 1899-12-30 14:05 formats with the long time
                // pattern "T".
                if (t == dt.Ticks || dt.Year == 1899 && dt.Month == 12 && dt.Day == 30) //ConvertToTime
                    return Variant.FromObject(dt.ToString(@"T", culture));
                // A DateTime at midnight, e.g. 2015-01-01 00:00, formats as a short date with the
                // culture's "d" pattern.
                if (t == 0) //ConvertToDate
                    return Variant.FromObject(dt.ToString(@"d", culture));

                // No provider is passed here, so the current thread culture formats the general
                // pattern, unlike the two branches above.
                return Variant.FromObject(dt.ToString(@"G"));
            };
        }

        /// <summary>
        /// Compiles a bare or qualified identifier. Unqualified names are checked against known
        /// sets first, then resolved at run time. For qualified names, field, slicer and general
        /// member access are tried in that order.
        /// </summary>
        private static EvalFn CompileId(CompileContext cc, IdentifierExpressionInfo id, bool scalar)
        {
            var name = id.Identifier;
            // Bracketed identifiers evaluate to null.
            if (id.Expression.StartsWith("["))
                return NullFn;

            if (id.Qualifier == null)
            {
                if (string.Equals(name, "Fields", StringComparison.OrdinalIgnoreCase))
                    return ctx => Variant.FromObject(new RecordFields(GetFields(ctx)));

                // A bare aggregate name such as Sum, used as a value, evaluates to the matching
                // AggregateFunction rather than being looked up in App.
                var aggregateFunction = CompileAggregateFunctionDef(name);
                if (aggregateFunction != null)
                    return aggregateFunction;

                var vbConst = CompileVbGlobalsConst(name);
                if (vbConst != null)
                    return vbConst;

                var vbProperty = CompileVbGlobalsProperty(name);
                if (vbProperty != null)
                    return vbProperty;

                // Resolved on each evaluation: FrameworkInvoke first, then App.GetValue; a name
                // neither knows gives null, not an error.
                return ctx =>
                {
                    if (FrameworkInvoke.TryGetValue(name, out var v))
                        return Variant.FromObject(v);

                    if (ctx != null && ctx.App != null)
                    {
                        var value = ctx.App.GetValue(name);
                        if (value != null)
                            return Variant.FromObject(value);
                    }

                    return Variant.Null;
                };
            }

            // Fields!a.Value yields the raw value. Fields!a.Name compiles the name expression
            // itself, so it yields the field's name.
            var fieldReferenceInQualifier = id.Qualifier.ResolveFieldReference(); // Resolve Fields!a.Value and other similar expressions
            if (fieldReferenceInQualifier != null)
            {
                if (string.Equals(name, "Value", StringComparison.OrdinalIgnoreCase))
                    return CompileFieldValue(cc, fieldReferenceInQualifier);

                if (string.Equals(name, "Name", StringComparison.OrdinalIgnoreCase))
                    return CompileInternal(cc, fieldReferenceInQualifier, scalar);
            }

            // Only Slicers(...).Value is handled here; other members fall through to general
            // member access.
            var specialFieldReferenceInQualifier = id.Qualifier.FindReference("Slicers");
            if (specialFieldReferenceInQualifier != null)
            {
                if (string.Equals(name, "Value", StringComparison.OrdinalIgnoreCase))
                    return CompileSlicerValue(cc, specialFieldReferenceInQualifier);
            }

            // General member access: a null target gives the NullTarget error, and an error target
            // is returned unchanged. A dynamic object supplies the member by name, and any other
            // object goes through DynamicDispatch.
            var targetFn = CompileInternal(cc, id.Qualifier, scalar);
            return ctx =>
            {
                var target = targetFn(ctx);
                switch (target.Type)
                {
                    case VariantType.Null:
                        return NullTarget;
                    case VariantType.Error:
                        return target;
                }

                var targetObj = target.ToObject();

                var targetObjDynamic = targetObj as IDynamicObject;
                if (targetObjDynamic != null)
                    return Variant.FromObject(targetObjDynamic.GetValue(name));

                // For a non-string collection the member is read from every element. E.g. a
                // three-element list gives three values: the first when scalar, otherwise all
                // three as an array, which is what aggregate arguments receive.
                if (targetObj is IEnumerable coll && !(coll is string)) // GetValues for tables
                {
                    var vals = coll.Cast<object>().Select(t =>
                    {
                        return DynamicDispatch.Invoke(name, t, null);
                    }).ToArray();

                    if (scalar)
                        return Variant.FromObject(vals.FirstOrDefault());

                    return Variant.FromObject(vals);
                }

                return Variant.FromObject(DynamicDispatch.Invoke(name, targetObj, null));
            };
        }

        /// <summary>
        /// Case-insensitive through ToUpperInvariant; null tells CompileId the name is not an
        /// aggregate so it can try the next kind.
        /// </summary>
        private static EvalFn CompileAggregateFunctionDef(string name)
        {
            switch (name.ToUpperInvariant())
            {
                case "COUNT":
                    return _ => AggregateFunctionVariant.Count;
                case "SUM":
                    return _ => AggregateFunctionVariant.Sum;
                case "MIN":
                    return _ => AggregateFunctionVariant.Min;
                case "MAX":
                    return _ => AggregateFunctionVariant.Max;
                case "FIRST":
                    return _ => AggregateFunctionVariant.First;
                case "LAST":
                    return _ => AggregateFunctionVariant.Last;
                case "VAR":
                    return _ => AggregateFunctionVariant.Var;
                case "VARP":
                    return _ => AggregateFunctionVariant.VarP;
                case "AVG":
                    return _ => AggregateFunctionVariant.Avg;
                case "STDEV":
                    return _ => AggregateFunctionVariant.StDev;
                case "STDEVP":
                    return _ => AggregateFunctionVariant.StDevP;
                case "MEDIAN":
                    return _ => AggregateFunctionVariant.Median;
                case "MODE":
                    return _ => AggregateFunctionVariant.Mode;
                case "COUNTDISTINCT":
                    return _ => AggregateFunctionVariant.CountDistinct;
                case "COUNTROWS":
                    return _ => AggregateFunctionVariant.CountRows;
                case "DISTINCTSUM":
                    return _ => AggregateFunctionVariant.DistinctSum;
                case "EMPTY":
                    return _ => AggregateFunctionVariant.Empty;
                case "AGGREGATE":
                    return _ => AggregateFunctionVariant.Aggregate;
                case "TOARRAY":
                    return _ => AggregateFunctionVariant.ToArray;

                default:
                    return null;
            }
        }

        /// <summary>
        /// Precomputed once so each aggregate-name delegate returns the same Variant without
        /// converting again.
        /// </summary>
        private static class AggregateFunctionVariant
        {
            public static readonly Variant Empty = Variant.FromObject(AggregateFunction.Empty);
            public static readonly Variant Sum = Variant.FromObject(AggregateFunction.Sum);
            public static readonly Variant Avg = Variant.FromObject(AggregateFunction.Avg);
            public static readonly Variant Max = Variant.FromObject(AggregateFunction.Max);
            public static readonly Variant Min = Variant.FromObject(AggregateFunction.Min);
            public static readonly Variant Count = Variant.FromObject(AggregateFunction.Count);
            public static readonly Variant CountDistinct = Variant.FromObject(AggregateFunction.CountDistinct);
            public static readonly Variant CountRows = Variant.FromObject(AggregateFunction.CountRows);
            public static readonly Variant StDev = Variant.FromObject(AggregateFunction.StDev);
            public static readonly Variant StDevP = Variant.FromObject(AggregateFunction.StDevP);
            public static readonly Variant Var = Variant.FromObject(AggregateFunction.Var);
            public static readonly Variant VarP = Variant.FromObject(AggregateFunction.VarP);
            public static readonly Variant First = Variant.FromObject(AggregateFunction.First);
            public static readonly Variant Last = Variant.FromObject(AggregateFunction.Last);
            public static readonly Variant Aggregate = Variant.FromObject(AggregateFunction.Aggregate);
            public static readonly Variant Median = Variant.FromObject(AggregateFunction.Median);
            public static readonly Variant Mode = Variant.FromObject(AggregateFunction.Mode);
            public static readonly Variant DistinctSum = Variant.FromObject(AggregateFunction.DistinctSum);
            public static readonly Variant ToArray = Variant.FromObject(AggregateFunction.ToArray);
        }

        private static EvalFn CompileVbGlobalsConst(string name)
        {
            var constValue = BuiltInFunctions.GetConst(name);
            // A null constant value is read as no such constant, and CompileId moves on to
            // properties.
            if (constValue.IsNull)
                return null;

            return _ => constValue;
        }

        private static EvalFn CompileVbGlobalsProperty(string name)
        {
            var prop = BuiltInFunctions.GetProperty(name);
            if (prop == null)
                return null;

            // The property function runs on each evaluation, not once at compile time.
            return _ => prop();
        }

        /// <summary>
        /// Compiles a call. Fields("x") becomes a field lookup and unqualified calls go to
        /// CompileGlobalFunc. Calls on known built-in class names try the built-in table, then
        /// Contains, then dynamic dispatch on the evaluated target.
        /// </summary>
        private static EvalFn CompileFunc(CompileContext cc, FunctionExpressionInfo f, bool scalar)
        {
            var methodName = f.MethodName;

            if (string.IsNullOrEmpty(methodName))
            {
                // Fields("name") parses as a call with no method name; its first argument is the
                // field-name expression.
                if (f.Qualifier is IdentifierExpressionInfo ident &&
                    string.Equals(ident.Identifier, "Fields", StringComparison.OrdinalIgnoreCase))
                    return CompileField(cc, f.Arguments[0]);
            }

            if (f.Qualifier == null)
                return CompileGlobalFunc(cc, f, scalar);

            var targetFn = CompileInternal(cc, f.Qualifier, scalar);
            // Qualifier and arguments are compiled before the built-in check, so they are compiled
            // even when the built-in path returns without using the target.
            var args = Array.ConvertAll(f.Arguments, a => CompileInternal(cc, a, scalar));

            if (IsVbFunctionClass(f.Qualifier)) // If we have VB function dispatch it directly
            {
                string fn;
                // A bare class name is kept as a prefix, e.g. Math.Round is looked up as
                // "Math.Round"; with a System prefix only the method name "Round" is used.
                if (f.Qualifier is IdentifierExpressionInfo id && id.Qualifier == null)
                    fn = $"{id.Identifier}.{methodName}"; // We need to handle at least Math.* functions
                else
                    fn = methodName;
                var vb = CompileVbFunc(args, fn);
                if (vb != null)
                    return vb;
            }

            // Any method named Contains, on any target, uses the list or string test instead of
            // dynamic dispatch.
            if (String.Equals(f.MethodName, "Contains", StringComparison.OrdinalIgnoreCase)) // workaround for LINQ Contains
                return CompileContainsFunction(targetFn, args);

            return ctx =>
            {
                var target = targetFn(ctx);
                switch (target.Type)
                {
                    case VariantType.Null:
                        return NullTarget;
                    case VariantType.Error:
                        return target;
                }

                // Arguments are evaluated only after the target check, so a null or error target
                // skips them.
                var argvals = Array.ConvertAll(args, fn => fn(ctx).ToObject());
                var targetObj = target.ToObject();
                var dynamicObj = targetObj as IDynamicObject;
                if (dynamicObj != null)
                    return DynamicInvoke(dynamicObj, methodName, argvals);

                return Variant.FromObject(DynamicDispatch.Invoke(methodName, targetObj, argvals));
            };
        }

        /// <summary>
        /// Resolves unqualified calls. Aggregates by name come first, then Lookup and LookupSet,
        /// then the report functions below, then built-ins, and last App.Invoke. Report functions
        /// read their numeric settings once, at compile time, by evaluating argument delegates with
        /// a null context.
        /// </summary>
        private static EvalFn CompileGlobalFunc(CompileContext cc, FunctionExpressionInfo expr, bool scalar)
        {
            var aggregateFunction = AggregateFunctions.Parse(expr.MethodName);
            // Any name that parses to an aggregate, e.g. Sum(...) or Count(...), never reaches the
            // later cases.
            if (aggregateFunction != AggregateFunction.Empty)
                return CompileAggregate(cc, aggregateFunction, expr);

            string fn = expr.MethodName;

            var lookup = LookupHelpers.AsLookup(expr);
            if (lookup != null)
                return CompileLookupFn(cc, lookup, scalar);
            if (String.Equals(fn, "LookupSet", StringComparison.OrdinalIgnoreCase))
                return CompileLookupSetFn(cc, expr, scalar);

            var args = Array.ConvertAll(expr.Arguments, a => CompileInternal(cc, a, scalar));

            if (string.Equals(fn, "Level", StringComparison.OrdinalIgnoreCase))
            {
                // E.g. Level() gives parent 0, axis 0; Level(2, 1) gives parent 2, axis 1.
                int parent = args.Length == 0 ? 0 : (int)args[0](null);
                int axis = 1 < args.Length ? (int)args[1](null) : 0;
                return ctx =>
                {
                    // Contexts that are not report contexts report level zero.
                    if (!(ctx is IReportContext repctx))
                        return Variant.Zero;
                    return repctx.GetLevel(parent, axis);
                };
            }

            if (string.Equals(fn, "IIf", StringComparison.OrdinalIgnoreCase))
            {
                // Only the branch chosen by the condition is evaluated; the condition Variant is
                // cast to bool.
                return ctx => (bool)args[0](ctx) ? args[1](ctx) : args[2](ctx);
            }

            if (string.Equals(fn, "GetAggregate", StringComparison.OrdinalIgnoreCase))
            {
                // E.g. GetAggregate(4) asks for aggregate 4 with parent 0, axis 0 and recursive
                // false.
                int index = (int)args[0](null);
                int parent = 1 < args.Length ? (int)args[1](null) : 0;
                int axis = 2 < args.Length ? (int)args[2](null) : 0;
                bool recursive = 3 < args.Length ? (bool)args[3](null) : false;

                return ctx =>
                    (ctx as IReportContext)?.GetAggregate(index, parent, axis, recursive) ?? Variant.Null;
            }

            if (string.Equals(fn, "GetRegionAggregate", StringComparison.OrdinalIgnoreCase))
            {
                int index = (int)args[0](null);
                int parent = 1 < args.Length ? (int)args[1](null) : 0;
                int region = 2 < args.Length ? (int)args[2](null) : 0;

                return ctx =>
                    (ctx as IReportContext)?.GetRegionAggregate(index, parent, region) ?? Variant.Null;
            }

            if (string.Equals(fn, "Previous", StringComparison.OrdinalIgnoreCase))
            {
                // The optional second argument is a ';'-separated path; blank segments are
                // dropped, so "A; ;B" gives two path items.
                string path = 1 < args.Length ? (string)args[1](null) : string.Empty;
                var parts = path.Split(';')
                    .Select(s => new { s, ts = s.Trim() }).Where(a => a.ts.Length > 0)
                    .Select(a => PathItem.Parse(a.ts)).ToArray();

                return ctx =>
                {
                    if (!(ctx is IReportContext repctx))
                        return Variant.Null;
                    var contextWithToken = repctx.FindPrevious(parts);
                    if (contextWithToken == null)
                        return Variant.Null;
                    // The first argument is evaluated against the previous context found, not the
                    // current one; no match gives null.
                    return args[0](contextWithToken);
                };
            }

            if (string.Equals(fn, "RowNumber", StringComparison.OrdinalIgnoreCase))
            {
                // Any arguments are ignored; the number comes from the context.
                return ctx =>
                {
                    if (!(ctx is IRowNumberContext repctx))
                        return Variant.Null;
                    return repctx.GetRowNumber();
                };
            }

            if (String.Equals(fn, "GetGroupIndex", StringComparison.OrdinalIgnoreCase))
            {
                var argvals = Array.ConvertAll(args, arg => (int)arg(null));
                // With no arguments the distance is -1 and the axis 0.
                int distance = argvals.Length == 0 ? -1 : argvals[0];
                int axis = argvals.Length > 1 ? argvals[1] : 0;

                return ctx =>
                    (ctx as IReportContext)?.GetGroupIndex(distance, axis) ?? Variant.Null;
            }

            if (string.Equals(fn, "GetRunningValue", StringComparison.OrdinalIgnoreCase))
            {
                // Every argument becomes an int at compile time and the whole array goes to the
                // report context in argument order.
                var indexes = Array.ConvertAll(args, arg => (int)arg(null));

                return ctx =>
                {
                    if (!(ctx is IReportContext repctx))
                        return Variant.Null;
                    return repctx.GetRunningValue(indexes);
                };
            }

            if (string.Equals(fn, "GetCellRunningValue", StringComparison.OrdinalIgnoreCase))
            {
                var data = Array.ConvertAll(args, arg => (int)arg(null));

                return ctx =>
                {
                    if (!(ctx is IReportContext repctx))
                        return Variant.Null;
                    return repctx.GetCellRunningValue(data);
                };
            }
            if (string.Equals(fn, "GetCrossAggregate", StringComparison.OrdinalIgnoreCase))
            {
                return CompileGetCrossAggregateFn(cc, expr, scalar);
            }

            // The first argument is passed as its uncompiled expression, along with the aggregate;
            // e.g. RunningValue(Fields!x.Value) sends Sum. Evaluation is left to App, and without
            // App the result is null.
            if (string.Equals(fn, "CumulativeTotal", StringComparison.OrdinalIgnoreCase) ||
                string.Equals(fn, "RunningValue", StringComparison.OrdinalIgnoreCase))
            {
                var field = expr.Arguments.FirstOrDefault();
                var agg = 1 < args.Length ? args[1](null).ToObject() : AggregateFunction.Sum;
                return ctx => ctx.App != null ? Variant.FromObject(ctx.App.Invoke(fn, new object[] { field, agg })) : Variant.Null;
            }

            if (string.Equals(fn, "GetFields", StringComparison.OrdinalIgnoreCase))
            {
                return ctx =>
                {
                    var f = ctx.GetFields();
                    if (f == null)
                        return Variant.Null;
                    // The current record is turned into Field objects (name and value) before
                    // being handed to App.
                    var p = f.Select(x => new Field(x.Key, x.Value.ToObject())).Cast<object>().ToArray();
                    return Variant.FromObject(ctx.App.Invoke("GetFields", p));
                };
            }

            // Built-in functions are tried after all the names above, so those names take
            // precedence over built-ins with the same name.
            var vb = CompileVbFunc(args, fn);
            if (vb != null)
                return vb;

            // Last resort: App is asked to run the function by name with the evaluated arguments;
            // without App the result is null.
            return ctx =>
            {
                var argvals = Array.ConvertAll(args, a => a(ctx).ToObject());
                return ctx.App == null ? Variant.Null : DynamicInvoke(ctx.App, fn, argvals);
            };
        }

        /// <summary>
        /// Picks a built-in by argument count: zero uses a property, one and two use the
        /// fixed-arity tables, and then the variable-arity table is tried for any count. Null means
        /// the name is not built in.
        /// </summary>
        private static EvalFn CompileVbFunc(EvalFn[] args, string fn)
        {
            if (args.Length == 0)
            {
                var prop = BuiltInFunctions.GetProperty(fn);
                if (prop != null)
                    return Compile(prop);
            }

            if (args.Length == 1)
            {
                var f1 = BuiltInFunctions.FindSingleArgumentFunction(fn);
                if (f1 != null)
                    return Compile(f1, args[0]);
            }

            if (args.Length == 2)
            {
                var f2 = BuiltInFunctions.FindTwoArgumentsFunction(fn);
                if (f2 != null)
                    return Compile(f2, args[0], args[1]);
            }

            var fm = BuiltInFunctions.FindMultipleArgumentsFunction(fn);
            if (fm != null)
                return Compile(fm, args);

            // The name is built in, but no variant fits this argument count, e.g. a one-argument
            // function called with three. The call yields an error Variant at evaluation time
            // instead of falling through to App.
            if (BuiltInFunctions.GetProperty(fn) != null
                || BuiltInFunctions.FindSingleArgumentFunction(fn) != null
                || BuiltInFunctions.FindTwoArgumentsFunction(fn) != null)
            {
                // Since this is a VB function we also need to return an error here if we have a wrong number of arguments 

                return _ => Variant.CreateError("The function is called with wrong number of arguments.", ErrorCode.NullConst, fn);
            }

            return null;
        }

		/// <summary>
		/// True for a bare class name or one prefixed by System, e.g. Math or System.Int32 but not
		/// Foo.Math. Class names match in any letter case, but the System prefix must match
		/// exactly.
		/// </summary>
		private static bool IsVbFunctionClass(ExpressionInfo funcQualifier)
		{
			if (funcQualifier is IdentifierExpressionInfo f &&
				(f.Qualifier == null || (f.Qualifier is IdentifierExpressionInfo s && s.Qualifier == null && s.Identifier == "System")))
			{
				switch (f.Identifier.ToUpperInvariant())
				{
					case "CONVERT":
					case "CONVERSION":
					case "MATH":
					case "DATETIME":
					case "STRINGS":
					case "INFORMATION":
					case "INTERACTION":
					case "ARRAY":
					case "LONG":
					case "DECIMAL":
					case "SINGLE":
					case "DOUBLE":
					case "INTEGER":
					case "SHORT":
					case "BOOLEAN":
					case "CHAR":
					case "DATEANDTIME":
					case "UINT16":	//System.UInt16
					case "INT16":	//System.Int16
					case "UINT32":	//System.UInt32
					case "INT32":	//System.Int32
					case "UINT64":	//System.UInt64
					case "INT64":	//System.Int64
						return true;
				}
			}

			return false;
		}

		/// <summary>
		/// These overloads adapt built-in functions to EvalFn; arguments are evaluated left to
		/// right on every call.
		/// </summary>
		private static EvalFn Compile(Func<Variant> fn)
        {
            return _ => fn();
        }

        private static EvalFn Compile(Func<Variant, Variant> fn, EvalFn arg)
        {
            return ctx => fn(arg(ctx));
        }

        private static EvalFn Compile(Func<Variant, Variant, Variant> fn, EvalFn arg1, EvalFn arg2)
        {
            return ctx => fn(arg1(ctx), arg2(ctx));
        }

        private static EvalFn Compile(Func<Variant[], Variant> fn, EvalFn[] argsFns)
        {
            return ctx =>
            {
                // A new array per evaluation, so concurrent evaluations do not share argument
                // storage.
                var args = new Variant[argsFns.Length];
                for (int i = 0; i < args.Length; i++)
                    args[i] = argsFns[i](ctx);
                return fn(args);
            };
        }

        /// <summary>
        /// A list target uses IList.IndexOf, so matching follows the elements' equality. A string
        /// target uses a substring test on the first argument's text. Extra arguments are ignored,
        /// and other target types give an Incompatible error.
        /// </summary>
        private static EvalFn CompileContainsFunction(EvalFn targetFn, EvalFn[] args)
        {
            return ctx =>
            {
                var targetObj = targetFn(ctx);

                if (targetObj.IsNull)
                    return Variant.CreateError("The object for which Contains was called can't be null.", ErrorCode.NullConst);

                var argvals = Array.ConvertAll(args, fn => fn(ctx).ToObject());

                if (argvals.Length == 0)
                    return Variant.CreateError("The object that Contains is missing.", ErrorCode.NullConst);

                switch (targetObj.ToObject())
                {
                    case IList list:
                        return new Variant(list.IndexOf(argvals[0]) > -1);
                    case string str:
                        return new Variant(((String)str).Contains(argvals[0].ToString()));
                    default:
                        return Variant.CreateError("The undefined type of the object for which Contains is called", ErrorCode.Incompatible);
                }
            };
        }

        /// <summary>
        /// Unwraps a First aggregate to its value so Lookup keys compare as plain values; every
        /// other Variant passes through.
        /// </summary>
        private static EvalFn Convert(EvalFn e)
        {
            return ctx =>
            {
                var value = e(ctx);
                if (value.Type == VariantType.Aggregate && value.ToObject() is Aggregate aggregate
                    && aggregate.Function == AggregateFunction.First)
                    return aggregate.GetValue();
                return value;
            };
        }

        /// <summary>
        /// Invoke is tried first. A null result, which includes a method that returns null, falls
        /// back to reading the member by name. When that member is itself found, it is invoked with
        /// an empty member name and the same arguments.
        /// </summary>
        private static Variant DynamicInvoke(IDynamicObject obj, string name, object[] vals)
        {
            var result = obj.Invoke(name, vals);
            if (result != null)
                return Variant.FromObject(result);

            var value = obj.GetValue(name);
            if (value == null)
                return Variant.Null;

            var dynamicValue = value as IDynamicObject;
            return Variant.FromObject(dynamicValue != null
                ? dynamicValue.Invoke(string.Empty, vals)
                : DynamicDispatch.Invoke(string.Empty, value, vals));
        }

        /// <summary>
        /// Compiles an aggregate call. Row-wise aggregation is used when the arguments touch fields
        /// or the function is CountRows. Otherwise the aggregate folds over the value of its first
        /// argument.
        /// </summary>
        private static EvalFn CompileAggregate(CompileContext cc, AggregateFunction fn, FunctionExpressionInfo expr)
        {
            //Prepare aggregate
            var aggInfo = AggregateHelper.Describe(expr);

            if (aggInfo == null)
                return NullFn;

            // Arguments compile with scalar false, so member access on a collection inside an
            // aggregate yields every element's value.
            var argFns = Array.ConvertAll(aggInfo.Arguments, a => CompileInternal(cc, a, scalar: false));

            // Field references mean the value differs per row, so the argument must be evaluated
            // in each scope context.
            if (AggregateFunction.CountRows == fn || aggInfo.Arguments.Any(a => a.HasFieldRefs()))
                return MakeAggregate(fn, argFns);

            //complex aggregate
            if (aggInfo.IsRecursive || aggInfo.IsScopeSpecified)
            {
                // A recursive or scoped aggregate without field references yields 0 for Count and
                // null for anything else.
                if (fn == AggregateFunction.Count)
                    return _ => Variant.Zero;
                else
                    return NullFn;
            }

            return ctx =>
            {
                var v = argFns[0](ctx);
                IEnumerable<Variant> vstream;
                // An aggregate-typed enumerable is folded item by item; any other value counts as
                // a one-item sequence. E.g. Count(5) gives 1 and Count(Nothing) gives 0.
                if (v.Type == VariantType.Aggregate && v.ToObject() is IEnumerable enumerable)
                    vstream = enumerable.Cast<object>().Select(Variant.FromObject);
                else
                    vstream = new[] { v };

                switch (fn)
                {
                    case AggregateFunction.First:
                        return vstream.FirstOrDefault();
                    case AggregateFunction.Last:
                        return vstream.LastOrDefault();
                    case AggregateFunction.ToArray: 
                        return Variant.FromObject(
                            vstream.Select(t => t.ToObject()).ToArray());
                    case AggregateFunction.Count:
                        // Nulls are skipped and the count is a long.
                        return Variant.FromObject(vstream.Where(x => !x.IsNull).LongCount());
                    default:
                        var a = Aggregate.Create(fn);
                        foreach (var value in vstream)
                            a.Accumulate(value);
                        return a.GetValue();
                }
            };
        }

        /// <summary>
        /// Row-wise aggregate: each evaluation builds the scope contexts from the current context.
        /// A null Data gives null. Each function then evaluates its argument delegates in every
        /// scope context.
        /// </summary>
        private static EvalFn MakeAggregate(AggregateFunction fn, EvalFn[] args)
        {
            return context =>
            {
                var dataScope = GetScopeContexts(context);
                if (dataScope == null)
                    return Variant.Null;
                switch (fn)
                {
                    case AggregateFunction.First:
                        {
                            var firstDataRecord = dataScope.FirstOrDefault();
                            if (firstDataRecord != null)
                                return args[0](firstDataRecord);
                            else
                                return Variant.Null;
                        }
                    case AggregateFunction.Last:
                        {
                            var lastDataRecord = dataScope.LastOrDefault();
                            if (lastDataRecord != null)
                                return args[0](lastDataRecord);
                            else
                                return Variant.Null;
                        }

                    case AggregateFunction.ToArray:
                        {
                            // Null values are dropped from the array, unlike ToArray over a single
                            // value in CompileAggregate.
                            return Variant.FromObject(dataScope
                                .Select(recordScope => args[0](recordScope)) // Variant
                                .Where(t => !t.IsNull)
                                .Select(t => t.ToObject()).ToArray());
                        }
                    case AggregateFunction.CountRows:
                        // Counts rows regardless of argument values, as an int rather than the
                        // long used by Count.
                        return Variant.FromObject(dataScope.Count());

                    case AggregateFunction.Count:
                        return Variant.FromObject(dataScope
                            .Select(recordScope => args[0](recordScope)) // Variant
                            .Where(v => !v.IsNull).LongCount());

                    case AggregateFunction.Sum:
                    case AggregateFunction.Avg:
                    case AggregateFunction.Max:
                    case AggregateFunction.Min:
                    case AggregateFunction.CountDistinct:
                    case AggregateFunction.StDev:
                    case AggregateFunction.StDevP:
                    case AggregateFunction.Var:
                    case AggregateFunction.VarP:
	                case AggregateFunction.Median:
                    case AggregateFunction.Mode:
						// Folds one argument over a set of contexts with a fresh aggregate, so no
						// state carries over between evaluations.
						Func<EvalFn, IEnumerable<IContext>, Variant> arg = (argFn, scope) =>
						{
							var aggregate = Aggregate.Create(fn);
							foreach (var value in scope.Select(r => argFn(r)))
								aggregate.Accumulate(value);
							return aggregate.GetValue();
						};


						//cache argument calculation for current aggregate function
						if (context is IContextWithParent ctxWithParent && ctxWithParent.ParentContext != null)
                        {

	                        // A RecordContext's own scope is its single record, so the aggregate
	                        // is taken over the parent's rows instead. E.g. 100 row contexts under
	                        // one Context evaluating Sum(Fields!x.Value) compute it once and then
	                        // hit the cache 99 times.
	                        if (ctxWithParent.ParentContext.Cache != null && ctxWithParent.ParentContext.Cache.ContainsKey(args[0]))
		                        return ctxWithParent.ParentContext.Cache[args[0]];

	                        // The cache is created lazily on the parent and keyed by this
	                        // aggregate's first argument delegate.
	                        var cache = ctxWithParent.ParentContext.Cache
	                                    ?? (ctxWithParent.ParentContext.Cache = new Dictionary<EvalFn, Variant>());

							Variant result = arg(args[0], GetScopeContexts(ctxWithParent.ParentContext));
							cache.Add(args[0], result);
							return result;
						}

						// Without a caching parent the aggregate covers only this context's own
						// scope.
						return arg(args[0], dataScope);
                    
                    default:
						{
							var a = Aggregate.Create(fn);
							// Remaining functions take all arguments: each row contributes an
							// array of every argument's value in order.
							foreach (var values in dataScope.Select(recordScope => args.Select(evalFn => evalFn(recordScope)).ToArray()))
								a.Accumulate(values);
							return a.GetValue();
						}
				}
			};
		}

        #region RenderCompilers

		/// <summary>
		/// Needs exactly five arguments, all read as int constants at compile time; a context that
		/// is not an IReportDataContext gives null.
		/// </summary>
		private static EvalFn CompileGetCrossAggregateFn(CompileContext cc, FunctionExpressionInfo expr, bool scalar)
        {
            if (expr.Arguments.Length != 5)
                throw new ArgumentOutOfRangeException("args", "Invalid arguments list for CrossAggregate function");
            var args = expr.Arguments.Select(a => CompileInternal(cc, a, scalar)).ToArray();
            var argsValues = args.Select(arg => (int)arg(null)).ToArray();

            return ctx =>
            {
                return (ctx as IReportDataContext)?.GetCrossAggregate(argsValues[0], argsValues[1], argsValues[2], argsValues[3], argsValues[4]) ?? Variant.Null;
            };
        }

        #endregion Render

        /// <summary>
        /// Arguments are compiled once, but the type is resolved by name on every evaluation; an
        /// unknown type name gives null rather than an error.
        /// </summary>
        private static EvalFn CompileCtor(CompileContext cc, NewExpressionInfo expr)
        {
            var argFns = Array.ConvertAll(expr.Arguments, a => CompileInternal(cc, a, scalar: true));
            return ctx =>
            {
                var type = FrameworkInvoke.ResolveType(expr.QualifierName);
                if (type == null)
                    return Variant.Null;
                var vals = Array.ConvertAll(argFns, a => a(ctx).ToObject()).ToArray();
                return Variant.FromObject(DynamicDispatch.InvokeStatic(".ctor", type, vals));
            };
        }

        /// <summary>
        /// The right operand is compiled first because the unary operators need only it; binary
        /// operators then compile the left one.
        /// </summary>
        private static EvalFn CompileOp(CompileContext cc, CompoundExpressionInfo expr)
        {
            var right = CompileInternal(cc, expr.InfoRight, scalar: true);

            switch (expr.OperatorType)
            {
                case OperatorType.UnaryPlus:
                    return ctx => +right(ctx);
                case OperatorType.UnaryMinus:
                    return ctx => -right(ctx);
                case OperatorType.Not:
                    return ctx => !right(ctx);
            }

            var left = CompileInternal(cc, expr.InfoLeft, scalar: true);

            //Convert DateTime to string for correct comprasion operations,
            //because DateTime will be evaluate to double for some task (SBC converter).
            //Error can be here when compare DateTime type with other:
            //select * from table where OrderDate < '1/1/2015'
            //select * from table where OrderDate <> OrderDate2
            if (expr.ResultType == ExpressionResultType.Boolean)
            {
                // Only when the whole comparison yields Boolean and that operand is statically
                // typed Date is it turned into text first.
                if (expr.InfoRight.ResultType == ExpressionResultType.Date)
                    right = ConvertDateTimeToString(right);
                if (expr.InfoLeft.ResultType == ExpressionResultType.Date)
                    left = ConvertDateTimeToString(left);
            }

            switch (expr.OperatorType)
            {
                case OperatorType.Add:
                    return (ctx) => left(ctx) + right(ctx);

                case OperatorType.Substract:
                    return (ctx) => left(ctx) - right(ctx);

                case OperatorType.Multiply:
                    return (ctx) => left(ctx) * right(ctx);

                case OperatorType.Divide:
                    return (ctx) => left(ctx) / right(ctx);

                case OperatorType.DivideInt:
                    // Errors propagate before the casts. Both operands are converted to long and
                    // divided with integer division, so a zero right operand throws
                    // DivideByZeroException, which Safe reports as UnknownError.
                    return ctx =>
                    {
                        var left0 = left(ctx);
                        if (left0.IsError) return left0;
                        var right0 = right(ctx);
                        if (right0.IsError) return right0;
                        return new Variant((long)left0 / (long)right0);
                    };

                case OperatorType.Strcat:
                    return ctx =>
                    {
                        var left0 = left(ctx);
                        if (left0.IsError) return left0;
                        var right0 = right(ctx);
                        if (right0.IsError) return right0;
                        // Both sides are turned into text with the context culture, falling back
                        // to the invariant culture, and concatenated; errors on either side are
                        // returned first.
                        var culture = ctx?.App?.Culture ?? CultureInfo.InvariantCulture;
                        return new Variant(Variant.DateToString(left0, culture) + Variant.DateToString(right0, culture));
                    };

                case OperatorType.ShiftLeft:
                    // The shift count is the right operand cast to int.
                    return (ctx) => left(ctx) << ((int)right(ctx));

                case OperatorType.ShiftRight:
                    return (ctx) => left(ctx) >> ((int)right(ctx));

                case OperatorType.Power:
                    return (ctx) => Variant.Pow(left(ctx), right(ctx));

                case OperatorType.Mod:
                    return (ctx) => left(ctx) % right(ctx);

                case OperatorType.Or:
                    return (ctx) => Variant.Or(left(ctx), right(ctx));

                case OperatorType.OrElse:
                    // Short-circuits: a true left side returns True without evaluating the right.
                    // Errors return as they are, and a string operand throws from BoolOpArg.
                    return ctx =>
                    {
                        var vTarget = left(ctx);
                        if (vTarget.IsError) return vTarget;

                        if (BoolOpArg(vTarget)) return Variant.True;

                        var r = right(ctx);
                        if (r.IsError) return r;

                        return BoolOpArg(r) ? Variant.True : Variant.False;
                    };

                case OperatorType.And:
                    return (ctx) => Variant.And(left(ctx), right(ctx));

                case OperatorType.AndAlso:
                    // Short-circuits: a false left side returns False without evaluating the
                    // right, so an error on the right is not seen then.
                    return ctx =>
                    {
                        var vTarget = left(ctx);
                        if (vTarget.IsError) return vTarget;

                        if (!BoolOpArg(vTarget)) return Variant.False;

                        var r = right(ctx);
                        if (r.IsError) return r;

                        return BoolOpArg(r) ? Variant.True : Variant.False;
                    };

                case OperatorType.Xor:
                    return (ctx) => Variant.Xor(left(ctx), right(ctx));

                case OperatorType.Like:
                    // Both operands are cast to string and matched with StrLikeBinary after error
                    // checks.
                    return (ctx) =>
                    {
                        var vTarget = left(ctx);
                        if (vTarget.IsError) return vTarget;
                        var vPattern = right(ctx);
                        if (vPattern.IsError) return vPattern;
                        return new Variant(StringType.StrLikeBinary((string)vTarget, (string)vPattern));
                    };

                case OperatorType.Is:
                    // Compares the two objects with object ==, i.e. reference equality, so equal
                    // values in different instances are not equal.
                    return ctx =>
                    {
                        var vLeft = left(ctx);
                        if (vLeft.IsError) return vLeft;
                        var vRight = right(ctx);
                        if (vRight.IsError) return vRight;
                        return new Variant(vLeft.ToObject() == vRight.ToObject());
                    };

                case OperatorType.Equal:
                    // Errors are reported only when TryEquals cannot compare, with the left
                    // operand's error taking precedence; otherwise ComparisonError.
                    return ctx =>
                    {
                        var vLeft = left(ctx);
                        var vRight = right(ctx);
                        if (!vLeft.TryEquals(vRight, out bool q))
                        {
                            if (vLeft.IsError) return vLeft;
                            if (vRight.IsError) return vRight;

                            return ComparisonError;
                        }
                        return new Variant(q);
                    };

                case OperatorType.NotEqual:
                    return ctx =>
                    {
                        var vLeft = left(ctx);
                        var vRight = right(ctx);
                        if (!vLeft.TryEquals(vRight, out bool q))
                        {
                            if (vLeft.IsError) return vLeft;
                            if (vRight.IsError) return vRight;

                            return ComparisonError;
                        }
                        return new Variant(!q);
                    };

                case OperatorType.LessThan:
                    // Same error order as equality: left error, then right error, then
                    // ComparisonError when TryCompareTo cannot order the values.
                    return ctx =>
                    {
                        var vLeft = left(ctx);
                        var vRight = right(ctx);
                        if (!vLeft.TryCompareTo(vRight, out int compareResult))
                        {
                            if (vLeft.IsError) return vLeft;
                            if (vRight.IsError) return vRight;

                            return ComparisonError;
                        }

                        return new Variant(compareResult < 0);
                    };

                case OperatorType.LessThanEqual:
                    return ctx =>
                    {
                        var vLeft = left(ctx);
                        var vRight = right(ctx);
                        if (!vLeft.TryCompareTo(vRight, out int compareResult))
                        {
                            if (vLeft.IsError) return vLeft;
                            if (vRight.IsError) return vRight;

                            return ComparisonError;
                        }

                        return new Variant(compareResult <= 0);
                    };

                case OperatorType.GreaterThan:
                    return ctx =>
                    {
                        var vLeft = left(ctx);
                        var vRight = right(ctx);
                        if (!vLeft.TryCompareTo(vRight, out int compareResult))
                        {
                            if (vLeft.IsError) return vLeft;
                            if (vRight.IsError) return vRight;

                            return ComparisonError;
                        }

                        return new Variant(compareResult > 0);
                    };

                case OperatorType.GreaterThanEqual:
                    return ctx =>
                    {
                        var vLeft = left(ctx);
                        var vRight = right(ctx);
                        if (!vLeft.TryCompareTo(vRight, out int compareResult))
                        {
                            if (vLeft.IsError) return vLeft;
                            if (vRight.IsError) return vRight;

                            return ComparisonError;
                        }

                        return new Variant(compareResult >= 0);
                    };

                // An operator with no case throws during compilation, not at evaluation.
                default:
                    throw new ArgumentOutOfRangeException();
            }
        }

	    /// <summary>
	    /// Strings are rejected even when they spell a boolean; the thrown exception is reported by
	    /// Safe as UnknownError.
	    /// </summary>
	    private static bool BoolOpArg(Variant v)
	    {
		    if (v.Type == VariantType.String)
				throw new InvalidOperationException();

			return (bool)v;
	    }

		/// <summary>
		/// Byte, Short and Integer all become int, and Single and Double both become double. Object
		/// returns the operand's delegate unchanged.
		/// </summary>
		private static EvalFn CompileCast(CompileContext cc, IntrinsicCastExpressionInfo expr)
        {
            var fn = CompileInternal(cc, expr.Value, scalar: true);

            switch (expr.IntrinsicType)
            {
                case IntrinsicType.Boolean:
                    return ctx =>
                    {
                        return new Variant((bool)fn(ctx));
                    };

                case IntrinsicType.Byte:
                case IntrinsicType.Integer:
                case IntrinsicType.Short:
                    return ctx =>
                    {
                        return new Variant((int)fn(ctx));
                    };

                case IntrinsicType.Long:
                    return ctx =>
                    {
                        return new Variant((long)fn(ctx));
                    };

                case IntrinsicType.Decimal:
                    return ctx =>
                    {
                        return new Variant((decimal)fn(ctx));
                    };

                case IntrinsicType.Single:
                case IntrinsicType.Double:
                    return ctx =>
                    {
                        return new Variant((double)fn(ctx));
                    };

                case IntrinsicType.Date:
                    return ctx =>
                    {
                        return new Variant((DateTime)fn(ctx));
                    };

                case IntrinsicType.Char:
                    return ctx =>
                    {
                        // A string keeps only its first character as a one-character string, and
                        // an empty string gives null; other values go through Convert.ToChar.
                        var v = fn(ctx);
						if (v.Type == VariantType.String)
						{
							var s = v.ToString();
							return s.Length > 0 ? new Variant(s.Substring(0, 1)) : Variant.Null;
						}
						return new Variant(System.Convert.ToChar(v.ToObject()));
                    };

                case IntrinsicType.String:
                    return ctx =>
                    {
                        return new Variant((string)fn(ctx));
                    };

                case IntrinsicType.Object:
                    return fn;

                default:
                    throw new ArgumentOutOfRangeException();
            }
        }

        /// <summary>
        /// Yields a Field object holding name and value, not the raw value. A constant name is
        /// evaluated once here, and a computed name is evaluated on each call.
        /// </summary>
        private static EvalFn CompileField(CompileContext cc, ExpressionInfo nameExpr)
        {
            var nameFn = CompileInternal(cc, nameExpr, scalar: true);
            if (nameExpr.IsConstant)
            {
                var name = (string)nameFn(null);

                return ctx =>
                {
                    if (GetFields(ctx).TryGetValue(name, out var v))
                        return Variant.FromObject(new Field(name, v.ToObject()));
                    else
                        return FieldNotFound(name);
                };
            }
            return ctx =>
            {
                var name = (string)nameFn(ctx);
                if (!GetFields(ctx).TryGetValue(name, out var v))
                    return FieldNotFound(name);
                return Variant.FromObject(new Field(name, v.ToObject()));
            };
        }

        /// <summary>
        /// Only a constant slicer name is supported; a computed name always gives null, as does a
        /// context that is not a report context.
        /// </summary>
        private static EvalFn CompileSlicerValue(CompileContext cc, ExpressionInfo nameExpr)
        {
            var nameFn = CompileInternal(cc, nameExpr, scalar: true);
            if (nameExpr?.IsConstant == true)
            {
                var name = (string)nameFn(null);

                return ctx =>
                {
                    if ((ctx as IReportContext) is { } repCtx)
                    {
                        return repCtx.GetSlicer(name);
                    }
                    else
                        return Variant.Null;
                };
            }
            return ctx => Variant.Null;
        }

        /// <summary>
        /// Yields the field's raw value; constant names take the faster paths in
        /// CompileConstFieldValue.
        /// </summary>
        private static EvalFn CompileFieldValue(CompileContext cc, ExpressionInfo nameExpr)
        {
            var nameFn = CompileInternal(cc, nameExpr, scalar: true);
            if (nameExpr.IsConstant)
                return CompileConstFieldValue(cc, nameFn);

            return ctx =>
            {
                var name = (string)nameFn(ctx);
                if (!GetFields(ctx).TryGetValue(name, out var v))
                    return FieldNotFound(name);
                return v;
            };
        }

        /// <summary>
        /// An empty FieldNameIndex counts as absent. With an index, e.g. {"a":0,"b":1},
        /// Fields!b.Value reads position 1 and Fields!c.Value becomes a field-not-found error fixed
        /// at compile time; without one, the name is looked up per row.
        /// </summary>
        private static EvalFn CompileConstFieldValue(CompileContext cc, EvalFn nameFn)
        {
            var name = (string)nameFn(null);
            var fieldNameIndex = cc?.FieldNameIndex;
            if (fieldNameIndex?.Count == 0)
                fieldNameIndex = null;
            if (fieldNameIndex != null)
            {
                if (fieldNameIndex.TryGetValue(name, out int index))
                {
                    return CompileIndexedConstField(index);
                }
                else
                {
                    return FieldNotFoundFn(name);
                }
            }
            return CompileNonIndexedConstField(name);
        }

        private static EvalFn FieldNotFoundFn(string name)
        {
            return _ => FieldNotFound(name);
        }

        private static EvalFn CompileNonIndexedConstField(string name)
        {
            return ctx =>
            {
                if (GetFields(ctx).TryGetValue(name, out var v))
                    return v;

                // A no-data context makes a missing field null instead of an error.
                if (ctx is NoDataContext)
                    return Variant.Null;

                return FieldNotFound(name);
            };
        }

        private static EvalFn CompileIndexedConstField(int index)
        {
            return ctx =>
            {
                var f = GetFields(ctx);
                // An index past the record's field count, e.g. 3 on a two-field record, gives null
                // rather than an error.
                if (index >= f.Count)
                    return Variant.Null;
                return f[index];
            };
        }

        /// <summary>
        /// Record contexts give their record, a ListContext its first record child, and other
        /// contexts the first row of Data; Record.Empty replaces null so callers need no null
        /// check.
        /// </summary>
        private static Record GetFields(this IContext ctx)
        {
            Record f;
            if (ctx is IRecordContext recCtx)
                f = recCtx.Record;
            else if (ctx is ListContext grCtx)
                f = grCtx.Children.OfType<IRecordContext>().FirstOrDefault()?.Record;
            else
                f = ctx.Data.FirstOrDefault();
            return f ?? Record.Empty;
        }

        /// <summary>
        /// Requires every Lookup argument, otherwise it throws during compilation. The source key
        /// compiles against the caller's compile context. The destination key and result compile on
        /// first use against the looked-up record's field index and are kept in funcs.
        /// </summary>
        private static EvalFn CompileLookupFn(CompileContext cc, LookupHelpers.Lookup lookup, bool scalar)
        {
            if (!lookup.AllArgumentsSpecified)
                throw new ArgumentOutOfRangeException(nameof(lookup), "Invalid arguments list for Lookup function");
            var dataSetName = lookup.DataSetName;
            var sourceKeyFn = Convert(CompileInternal(cc, lookup.SourceKeyExpression, scalar));
            var funcs = new EvalFn[2];
            // Compiled on the first matched record; later matches reuse the delegate bound to that
            // first record's field index.
            Func<IContext, Variant> valueFn = c => (funcs[1] ?? (funcs[1] = CompileInternal(new CompileContext(c.Data.Records.First().FieldNameIndex, c.Data.AggregateDataProvider), lookup.ResultExpression, scalar)))(c);
            return ctx =>
            {
                if (ctx is ILookupContext lc && lc.LookupStore != null)
                {
                    var key = sourceKeyFn(ctx);
                    // Each candidate record is wrapped in a full Context with the same store, so
                    // nested lookups work inside the destination key.
                    var record = lc.LookupStore.LookupRecord(dataSetName, lookup.DestKeyExpression, r => (funcs[0] ?? (funcs[0] = Convert(CompileInternal(new CompileContext(r.FieldNameIndex, ctx.Data.AggregateDataProvider), lookup.DestKeyExpression, scalar))))(CreateContext(r, ctx.App, lc.LookupStore, 0)), key);
                    if (record != null)
                        return valueFn(CreateContext(record, ctx.App, lc.LookupStore, 0));
                }
                // No store, no lookup interface or no match all give null.
                return Variant.Null;
            };
        }


        /// <summary>
        /// Arguments are source key, destination key, result and a data set name that must be a
        /// constant node. The result is an array of result values, empty when nothing matches.
        /// Unlike Lookup, keys are not passed through Convert.
        /// </summary>
        private static EvalFn CompileLookupSetFn(CompileContext cc, FunctionExpressionInfo expr, bool scalar)
        {
            if (expr.Arguments.Length != 4)
                throw new ArgumentOutOfRangeException("args", "Invalid arguments list for LookupSet function");
            var dataSetName = ((ConstantExpressionInfo)expr.Arguments[3]).Value.ToString();
            var sourceKeyFn = CompileInternal(cc, expr.Arguments[0], scalar);
            var funcs = new EvalFn[2];
            // Compiled once, on the first matched record, and reused for every record and later
            // evaluation.
            Func<IContext, Variant> valueFn = c => (funcs[1] ?? (funcs[1] = CompileInternal(new CompileContext(c.Data.Records.First().FieldNameIndex, c.Data.AggregateDataProvider), expr.Arguments[2], scalar)))(c);
            return ctx =>
            {
                if (!(ctx is ILookupContext lc) || lc.LookupStore == null) 
	                return Variant.Null;
                var key = sourceKeyFn(ctx);
                var keyFn = new Func<Record, Variant>(r => (funcs[0] ?? (funcs[0] = CompileInternal(new CompileContext(r.FieldNameIndex, ctx.Data.AggregateDataProvider), expr.Arguments[1], scalar)))(CreateContext(r, ctx.App, lc.LookupStore, 0)));
                // Results are converted to plain objects so the array holds values, not Variants.
                return Variant.Array(lc.LookupStore.LookupRecords(dataSetName, keyFn, key).Select(record => valueFn(CreateContext(record, ctx.App, lc.LookupStore, 0)).ToObject()).ToArray());
            };
        }

        /// <summary>
        /// A ListContext supplies its children directly. Otherwise each record becomes a
        /// RecordContext whose parent is ctx, so when ctx is a Context those children share its
        /// aggregate cache.
        /// </summary>
        internal static IEnumerable<IContext> GetScopeContexts(IContext ctx)
        {
            if (ctx is ListContext parent)
                return parent.Children;

            var te = ctx.Data;
            // A null Data gives null, which makes MakeAggregate return null.
            if (te == null)
                return null;

            return te.Records.Select(x => CreateContext(x, ctx, ctx.App));
        }

        #endregion CompilerHelperFunctions
    }
}
