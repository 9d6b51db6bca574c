/*
 * Turns expression text into a tree of typed expression objects and keeps any errors found on the
 * way. Parse is the entry point. Text that starts with '=' is tokenized and parsed, and
 * GenerateExpressionInfo converts the resulting syntax tree node by node, calling itself for
 * operands, arguments and qualifiers. Other text becomes a constant, typed by the requested result
 * type. Operator nodes take their result type from DetermineResultType, which uses the lookup
 * tables for the arithmetic and logical operators. Errors are stored per node in an array:
 * SetErrorInfo appends one entry, AddErrors merges a child's entries, and Validate reports them.
 * Equality, ordering, hashing and string conversion all work on the expression text together with
 * IsExpression.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using GrapeCity.Enterprise.Data.Expressions.Parser;
using GrapeCity.Enterprise.Data.Expressions.Parser.Trees;
using GrapeCity.Enterprise.Data.Expressions.Parser.Trees.Expressions;
using System.Diagnostics;
using System.Globalization;
using System.ComponentModel;
using System.Linq;

namespace GrapeCity.Enterprise.Data.Expressions
{
	/// <summary>
	/// This is the abstract base class for expressions.
	/// </summary>
	/// <remarks>Instances are created using the static FromString method.</remarks>
	[Serializable]
	[TypeConverter(typeof(ExpressionInfo.ExpressionInfoConverter))]
	public abstract class ExpressionInfo : IComparable, ICloneable
	{
		#region Constants
        /// <summary>
        /// A trace source with all levels enabled; SetErrorInfo writes every recorded error to it
        /// as an Error event.
        /// </summary>
        private static readonly TraceSource _trace = new TraceSource("ExpressionInfo", SourceLevels.All);
		/// <summary>
		/// The exact, case-sensitive text that the default branch of Parse maps to the shared
		/// InheritString instance.
		/// </summary>
		private const string InheritedValue = "Inherit";
		#endregion

		#region Fields

		/// <summary>
		/// Never null after construction, because the constructor replaces null with string.Empty;
		/// derived types may reassign it through the protected setter.
		/// </summary>
		private string _expression;
		/// <summary>
		/// Fixed at construction; the binary-operator path builds a second node with the inferred
		/// type rather than changing this value.
		/// </summary>
		private readonly ExpressionResultType _resultType;
		/// <summary>
		/// Stays null until the first error is recorded, and each SetErrorInfo call replaces it
		/// with an array one entry longer; null and empty both count as valid.
		/// </summary>
		private ValidationResults.ErrorInformation[] _errors;
		
		#endregion

		#region Static Variables

		/// <summary>
		/// A shared constant that Parse returns whenever the plain text equals InheritedValue
		/// exactly, so every such parse yields this one instance.
		/// </summary>
		internal static readonly ConstantExpressionInfo InheritString =
			new ConstantExpressionInfo( InheritedValue, InheritedValue, ExpressionResultType.String, false /* isLexical */ );

		/// <summary>
		/// Returned for null input, empty plain text and null constants; IsEmptyString and the type
		/// converter compare against its text and IsExpression.
		/// </summary>
		public static readonly ExpressionInfo EmptyString =
			new ConstantExpressionInfo( "\"\"", "", ExpressionResultType.String, true /* isLexical */ );

		/// <summary>
		/// These two constants carry ResultType String and are not lexical, like InheritString.
		/// </summary>
		public static readonly ExpressionInfo TrueConst = new ConstantExpressionInfo("True", "True", ExpressionResultType.String, false /* isLexical */);
        public static readonly ExpressionInfo FalseConst = new ConstantExpressionInfo("False", "False", ExpressionResultType.String, false /* isLexical */);

		/// <summary>
		/// Result type table for Plus. The row index is the left operand's ResultType cast to int,
		/// the column is the right one's; an Error entry makes DetermineResultType report the
		/// operator as invalid for the pair. There are 9 rows of 9 entries, so only result types
		/// whose int value is below 9 can be looked up.
		/// </summary>
		private static ExpressionResultType[][] PlusExpressionResults = new ExpressionResultType[][]
		{
			new ExpressionResultType[] { ExpressionResultType.String, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.String, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Integer, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Float, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Integer, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Float, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.String, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.String, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Float, ExpressionResultType.Float, ExpressionResultType.Error, ExpressionResultType.Float, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error }
		};

		/// <summary>
		/// Result type table shared by Divide and Power, indexed in the same way as the Plus table:
		/// left type's int value selects the row, right type's selects the column.
		/// </summary>
		private static ExpressionResultType[][] DivPowExpressionResults = new ExpressionResultType[][]
		{
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Float, ExpressionResultType.Float, ExpressionResultType.Error, ExpressionResultType.Float, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Float, ExpressionResultType.Float, ExpressionResultType.Error, ExpressionResultType.Float, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Float, ExpressionResultType.Float, ExpressionResultType.Error, ExpressionResultType.Float, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.Error, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error }
		};

		/// <summary>
		/// Result type table shared by Minus, Multiply and Modulus, with the same row and column
		/// indexing as the other tables.
		/// </summary>
		private static ExpressionResultType[][] ArithExpressionResults = new ExpressionResultType[][]
		{
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Integer, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Float, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Integer, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Float, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Float, ExpressionResultType.Float, ExpressionResultType.Error, ExpressionResultType.Float, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.Error, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error }
		};

		/// <summary>
		/// Result type table for IntegralDivide, with the same indexing; compared with the
		/// Divide/Power table, several Float cells hold Integer here.
		/// </summary>
		private static ExpressionResultType[][] DivIntExpressionResults = new ExpressionResultType[][]
		{
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Integer, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Integer, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Integer, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.Error, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error }
		};

		/// <summary>
		/// Result type table for Or, And and Xor, with the same row and column indexing as the
		/// arithmetic tables.
		/// </summary>
		private static ExpressionResultType[][] LogicalExpressionResults = new ExpressionResultType[][]
		{
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Boolean, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Integer, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Integer, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Integer, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Error, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.Variant, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.Error, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.VariantArray, ExpressionResultType.Error },
			new ExpressionResultType[] { ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error, ExpressionResultType.Error }
		};

         #endregion
        #region Constructors
        /// <summary>
        /// The static constructor runs once, before the type is first used.
        /// </summary>
        static ExpressionInfo()
        {
            // Copies the listeners registered with Trace at that moment into the trace source, so
            // parse errors reach the same outputs as ordinary Trace calls; listeners added to
            // Trace later are not picked up.
            _trace.Listeners.AddRange(Trace.Listeners);
        }

        /// <summary>
        /// Only derived types can construct instances; the public ways to get one are Parse,
        /// FromString, Constant and the implicit conversion from string.
        /// </summary>
        protected ExpressionInfo(string expression, ExpressionResultType resultType)
		{
			// Normalizing null to empty lets Equals, CompareTo and GetHashCode use the text
			// without null checks.
			_expression = expression ?? string.Empty;
			_resultType = resultType;
		}
		#endregion

		#region Properties

		/// <summary>
		/// Gets the expression this type corrispondes to.
		/// </summary>
		/// <value>The expression.</value>
		public string Expression
		{
			// For nodes built from parsed text this is the trimmed slice of the source string that
			// the node's span covers.
			get { return _expression; }
			protected set { _expression = value; }
		}

		/// <summary>
		/// determines the ResultType of the expression.
		/// </summary>
		/// <value>The type of the result.</value>
		public ExpressionResultType ResultType
		{
			// One of the ExpressionResultType values, chosen when the node is created; operator
			// nodes get it from DetermineResultType.
			get { return _resultType; }
		}
        #endregion

        #region Methods, public

        /// <summary>
        /// Children the expression.
        /// </summary>
        /// <returns>Collection of expression.</returns>
        public virtual IEnumerable<ExpressionInfo> Children()
		{
			// The base class has no sub-expressions; derived node types can override this to
			// expose operands or arguments for tree walks.
			return Enumerable.Empty<ExpressionInfo>();
		}

		/// <returns>ValidationResults</returns>
		public ValidationResults Validate()
		{
			// Each call wraps the current error array in a new ValidationResults, so errors added
			// afterwards appear only in later calls.
			if ( _errors != null && _errors.Length > 0 )
			{
				return new ValidationResults( _errors );
			}
			// Null and empty error arrays both return the shared Valid result.
			return ValidationResults.Valid;
		}

		private bool IsValid
		{
			// Same test as Validate; the tree-building code uses it to decide whether to copy a
			// child's errors up to its parent.
			get { return ( _errors == null || _errors.Length == 0 ); }
		}

		/// <summary>
		/// Appends one error with its source span to this node and traces it; parents learn of it
		/// only if AddErrors copies it up later.
		/// </summary>
		internal void SetErrorInfo( string errorMessage, GrapeCity.Enterprise.Data.Expressions.Parser.Span errorSpan )
		{

			if ( _errors == null )
			{
				// The first error allocates a one-element array.
				_errors = new ValidationResults.ErrorInformation[] { new ValidationResults.ErrorInformation( errorMessage, errorSpan ) };
			}
			else
			{
				// Later errors copy the existing array into one that is one entry longer, keeping
				// the older errors first.
				var newErrors = new ValidationResults.ErrorInformation[_errors.Length + 1];
				_errors.CopyTo( newErrors, 0 );
				newErrors[_errors.Length] = new ValidationResults.ErrorInformation( errorMessage, errorSpan );
				_errors = newErrors;
			}

            // Every recorded error is also sent to the trace source, including errors that
            // CreateExpressionInfoFromCallOrIndex copies from arguments onto their call node.
            _trace.TraceEvent(TraceEventType.Error, 0, "Error in expression '" + Expression + "': " + errorMessage + " at " + errorSpan.ToString());
        }

		private void AddErrors( IEnumerable<ValidationResults.ErrorInformation> errors )
		{
			// Copies the child's errors after any this node already has; errors must be non-null,
			// since ToArray and Concat throw on a null sequence.
			_errors = ( null == _errors ) ? errors.ToArray() : _errors.Concat( errors ).ToArray();
		}
        /// <summary>
        /// Produces text that FromString can read back: plain values come out as-is and expressions
        /// get a leading '='.
        /// </summary>
        public override string ToString()
        {
            // A node whose IsExpression is false renders without the marker, so parsing it again
            // goes down the constant branch.
            if (!IsExpression)
            {
                return Expression;
            }

            // For example a node with text "1 + 2" becomes "=1 + 2", which Parse strips back to "1
            // + 2" before tokenizing.
            return "=" + Expression;
        }
		#endregion

		#region Methods, public static
        /// <summary>
        /// Clone of the expression.
        /// </summary>
        /// <returns>New copy of the expression</returns>
        public object Clone()
		{
			// Returns the same instance, not a copy, so the clone and the original are one object.
			return this;
		}
        #region FromString
        /// <summary>
        /// Create an ExpressionInfo instance given an expression string.
        /// </summary>
        /// <param name="expressionString">The string to be parsed to generate the expression.</param>
        [EditorBrowsable( EditorBrowsableState.Never )]
		public static ExpressionInfo FromString( string expressionString )
		{
			// Goes to the one-argument Parse, which uses ExpressionResultType.String as the result
			// type for plain text.
			return Parse( expressionString );
		}

		public static ExpressionInfo FromString( string expressionString, ExpressionResultType type )
		{
			// The type only affects text without a leading '='; text with '=' is always tokenized
			// and parsed.
			return Parse( expressionString, type );
		}
		#endregion

		/// <summary>
		/// Creates constant value from the value object.
		/// </summary>
		/// <param name="value">The value used to create the expression from.</param>
		/// <returns>An create constant expression initialized with the given value.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static ExpressionInfo Constant(object value)
		{
			// A null value gives the shared EmptyString instance instead of a new constant.
			if (value == null)
				return EmptyString;
		    // Only string, int, float, double and bool get a specific type; anything else (long or
		    // decimal, for example) is typed Variant.
		    var type = value is string ? ExpressionResultType.String :
		        value is int ? ExpressionResultType.Integer :
		        value is float || value is double ? ExpressionResultType.Float :
		        value is bool ? ExpressionResultType.Boolean : ExpressionResultType.Variant;
			// The new constant has empty expression text and holds the value object itself,
			// flagged as lexical.
			return new ConstantExpressionInfo("", value, type, true);
		}
		/// <summary>
		/// Create an ExpressionInfo instance given an expression string.
		/// </summary>
		/// <param name="expressionString">The string to be parsed to generate the expression.</param>
		[Obsolete("Use FromString method instead.")]
		public static ExpressionInfo Parse(string expressionString)
		{
			// Plain text parsed this way becomes a String constant, except the Inherit keyword and
			// empty text.
			return Parse(expressionString, ExpressionResultType.String);
		}
		/// <summary>
		/// Create an ExpressionInfo instance given an expression string.
		/// Here, you can specify exact ExpressionResultType in second argument.
		/// </summary>
		/// <param name="expressionString">The string to be parsed to generate the expression.</param>
		/// <param name="subType">Expression result type.</param>
		[Obsolete( "Use FromString method instead." )]
		public static ExpressionInfo Parse(string expressionString, ExpressionResultType subType)
		{
			// Null gives the shared EmptyString; empty text also gives it later, through whichever
			// branch of the switch below runs.
			if (expressionString == null)
			{
				return EmptyString;
			}

			// Passing an empty array to TrimStart removes leading white space, so "  =1" is still
			// seen as an expression.
			string trimmedStartString = expressionString.TrimStart( new char[] { } );
			// A leading '=' marks the text as an expression; anything else is taken as a literal
			// value in the switch below.
			if (!string.IsNullOrEmpty(trimmedStartString) &&
				trimmedStartString[0] == '=')
			{
				trimmedStartString = trimmedStartString.Substring(1);
				// Line breaks are removed and tabs become spaces before parsing, so the columns in
				// node spans point into this cleaned string, which every Create helper slices with
				// Substring.
				trimmedStartString = trimmedStartString.Replace("\n", "");
				trimmedStartString = trimmedStartString.Replace("\r", "");
				trimmedStartString = trimmedStartString.Replace("\t", " ");
				trimmedStartString = trimmedStartString.Trim();
				try
				{
                    var errors = new System.Collections.ArrayList();
                    // The tokenizer is disposed once parsing and tree conversion are done; the
                    // parser builds a syntax tree from its tokens.
                    using(var lexer = new GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ExpressionTokenizer(trimmedStartString))
                    {
                        var parser = new GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ExpressionParser();
                        var expression = parser.ParseExpression( lexer, errors );
                        // If the parsed node ends before the end of the cleaned text, for example
                        // "=1 2" where parsing may stop after "1", the whole input becomes a
                        // Variant constant with a single error covering the full string.
                        if (expression.Span.Finish.Index < trimmedStartString.Trim().Length)
                        {
                            ConstantExpressionInfo constExp = new ConstantExpressionInfo( trimmedStartString, null, ExpressionResultType.Variant, true );
                            constExp.SetErrorInfo(
                                "Error parsing expression: Unable to parse entire string.",
                                new GrapeCity.Enterprise.Data.Expressions.Parser.Span(
                                new GrapeCity.Enterprise.Data.Expressions.Parser.Location( 1L, 1L, 1L ),
                                new GrapeCity.Enterprise.Data.Expressions.Parser.Location( 1L, 1L, trimmedStartString.Length )
                            )
                            );
                            return constExp;
                        }
                        // Text that parsed completely is converted to ExpressionInfo nodes with
                        // the cleaned string as the source for every span slice.
                        return GenerateExpressionInfo( expression, trimmedStartString );
                    }
                }
				catch(OverflowException ex)
				{
					// The failing text is recognized as a lexical constant so the caller still
					// gets an object, with the overflow message attached as an error over the
					// whole string.
					ConstantExpressionInfo constExp = ConstantExpressionInfo.Recognize( trimmedStartString, true );
					constExp.SetErrorInfo(
						"Error parsing expression: " + ex.Message,
						new GrapeCity.Enterprise.Data.Expressions.Parser.Span(
						new GrapeCity.Enterprise.Data.Expressions.Parser.Location( 1L, 1L, 1L ),
						new GrapeCity.Enterprise.Data.Expressions.Parser.Location( 1L, 1L, trimmedStartString.Length )
					)
                        );
                    return constExp;
                }
			}

			// Plain text, with no leading '=', is turned into a constant according to the result
			// type the caller asked for.
			switch (subType)
			{
                case ExpressionResultType.Boolean:
                case ExpressionResultType.Integer:
                case ExpressionResultType.Variant:
                    // Recognize chooses the constant's type from the trimmed text itself, not
                    // lexically.
                    ConstantExpressionInfo constExpMain = ConstantExpressionInfo.Recognize( trimmedStartString, false );
					// Variant accepts whatever Recognize finds. Boolean and Integer must match
					// exactly: for example, asking for Integer with text "abc" gives a constant
					// whose error states both type names.
					if ((subType != ExpressionResultType.Variant) && (constExpMain.ResultType != subType))
					{
                        // The mismatch error goes onto a second, freshly recognized constant,
                        // which is returned instead of constExpMain.
                        ExpressionInfo ex = ConstantExpressionInfo.Recognize(trimmedStartString, false);
                        ex.SetErrorInfo(
							"Error parsing expression: " +
							"sub type of " + subType.ToString() + " does not match actual result type of " +
							constExpMain.ResultType.ToString() + ".",
							new GrapeCity.Enterprise.Data.Expressions.Parser.Span(
							new GrapeCity.Enterprise.Data.Expressions.Parser.Location( 1L, 1L, 1L ),
							new GrapeCity.Enterprise.Data.Expressions.Parser.Location( 1L, 1L, trimmedStartString.Length )
						)
                            );
                        return ex;
					}
					return constExpMain;

                // Unlike the branches above, this one and the DateTime branch read the untrimmed
                // input, so leading white space is part of the stored text.
                case ExpressionResultType.Float:
		            {
		                if (string.IsNullOrEmpty(expressionString))
		                {
		                    return EmptyString;
		                }
		                float val;
		                // Commas become the invariant decimal point before parsing, so "1,5"
		                // parses as 1.5; "1,000.5" becomes "1.000.5", fails, and falls through to
		                // a String constant.
		                if (float.TryParse(expressionString.Replace(",",
		                    System.Globalization.CultureInfo.InvariantCulture.NumberFormat.NumberDecimalSeparator),
		                    NumberStyles.Float, CultureInfo.InvariantCulture, out val))
		                {
		                    return new ConstantExpressionInfo(expressionString, val, ExpressionResultType.Float, false);
		                }
		                // Text that cannot be read as a float is kept as a String constant instead
		                // of raising an error.
		                return new ConstantExpressionInfo(expressionString, expressionString, ExpressionResultType.String,
                                                                                      false);
                    }
				case ExpressionResultType.DateTime:
                    {
                        if (string.IsNullOrEmpty(expressionString))
                        {
                            return EmptyString;
                        }

                    DateTime dtVal;
                    // DateTime.TryParse uses the current culture, so the same text can give a date
                    // on one machine and a String constant on another.
                    if (DateTime.TryParse(expressionString, out dtVal)) {
                        return new ConstantExpressionInfo(expressionString, dtVal, ExpressionResultType.DateTime, false);
                    }
					// Text that does not parse as a date is kept as a String constant, as in the
					// Float branch.
					return new ConstantExpressionInfo( expressionString, expressionString, ExpressionResultType.String, 
                                                                                        false /* isLexical */ );
                }
				// String and every other requested type end up here: empty text gives EmptyString,
				// the exact word Inherit gives the shared InheritString, and anything else becomes
				// a String constant holding the text.
				default:
                    if (string.IsNullOrEmpty(expressionString))
                    {
                        return EmptyString;
                    }

                    // The comparison is ordinal and case-sensitive, so "inherit" becomes an
                    // ordinary String constant.
                    if (expressionString.Equals(InheritedValue))
                    {
                        return InheritString;
                    }

                    return new ConstantExpressionInfo( expressionString, expressionString, ExpressionResultType.String, 
                                                                                        false /* isLexical */ );
			}

		}

        /// <summary>
        /// Defines an implit conversion of a <see cref="ExpressionInfo"/> to a string for binding in engine.
		/// For actual generation of expression code the <see cref="ToString"/> or FormatExpression should be used.
        /// </summary>
        /// <param name="expression">ExpressionInfo expression.</param>
        /// <returns>Expression string.</returns>
        public static implicit operator string(ExpressionInfo expression)
		{
			// The object cast calls the reference check directly, skipping the overloaded ==
			// operator defined below.
			if ((object)expression!=null)
				return expression.ToString();
			else
				return string.Empty;
		}

        /// <summary>
        /// Defines an implicit conversion from a string to a <see cref="ExpressionInfo"/> expression
		/// (primarily for deserialization of the public expression property).
        /// </summary>
        /// <param name="expressionString">Expression string.</param>
        /// <returns>Expression object</returns>
        public static implicit operator ExpressionInfo(string expressionString)
		{
			// Parses with the default String result type, so "=a+b" becomes an expression tree and
			// "a+b" becomes a String constant.
			return FromString(expressionString);
		}
		#endregion

		#region Methods, internal

		/// <summary>
		/// Determines if this expression represents a constant value. This includes both constants and constant expressions.
		/// </summary>
		/// <value>Returns <b>true</b> if this expression always evaluates of a constant value. <b>False</b> otherwise.</value>
		public virtual bool IsConstant
		{
			// False in the base class; derived constant types can override it.
			get { return false; }
		}

		/// <summary>
		/// returns true if the instance represents an expression rather than a plain value
		/// </summary>
		public virtual bool IsExpression
		{
			// True in the base class. Equality, hashing, ordering and ToString all read this flag,
			// so overrides change how instances compare and print.
			get { return true; }
		}
		#endregion

		#region Internal Parser Methods

		#region Generate ExpressionInfo Methods

		/// <summary>
		/// Converts one syntax node into an ExpressionInfo, testing for each known node kind and
		/// passing the node to its helper. The helpers call back here for child nodes, so the whole
		/// tree is converted depth first.
		/// </summary>
		internal static ExpressionInfo GenerateExpressionInfo( GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ExpressionNode expression, string originalExpression )
		{
			// A missing node gives a Variant constant holding the whole source text, with a syntax
			// error that has an empty span.
			if (expression == null)
			{
				ConstantExpressionInfo ex = new ConstantExpressionInfo( originalExpression, null, 
					ExpressionResultType.Variant, true );
				ex.SetErrorInfo( 
					"Syntax Error In Expression.",
                    GrapeCity.Enterprise.Data.Expressions.Parser.Span.Empty );
				return ex;
			}

			// The parser marks nodes it could not build as bad; those become Variant constants
			// with the error placed at the node's span.
			if (expression.IsBad)
			{
				ConstantExpressionInfo ex = new ConstantExpressionInfo( originalExpression, null, ExpressionResultType.Variant, true );
				ex.SetErrorInfo( 
					"Syntax Error In Expression.", 
					expression.Span );
				return ex;
			}

			if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.SimpleNameNode)
				return CreateExpressionInfoFromSimpleName( expression, originalExpression );

			if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.LiteralNode)
				return CreateExpressionInfoFromLiteral( expression, originalExpression );

			if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.BinaryOperatorNode)
				return CreateExpressionInfoFromBinaryOperator( (GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.BinaryOperatorNode)expression, originalExpression );

			if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.UnaryOperatorNode)
				return CreateExpressionInfoFromUnaryOperator( expression, originalExpression );

			// Parentheses get no node of their own: the inner operand is converted directly, and
			// the surrounding nodes keep the parentheses only through their span text.
			if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ParenthesizedNode)
				return GenerateExpressionInfo( ((GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ParenthesizedNode)expression).Operand, originalExpression );

			if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.QualifiedNameNode)
				return CreateExpressionInfoFromQualified( expression, originalExpression );

			if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.DictionaryLookupNode)
				return CreateExpressionInfoFromDictionaryLookup( expression, originalExpression );

			if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.CallOrIndexNode)
				return CreateExpressionInfoFromCallOrIndex( expression, originalExpression );

			// Nothing literals map to NothingExpressionInfo, without any span text.
			if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.NothingNode)
				return NothingExpressionInfo.Create();

			if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.IntrinsicCastNode)
				return CreateExpressionInfoFromIntrinsicCastExpression( expression, originalExpression );

			if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.NewObjectNode)
				return CreateExpressionInfoFromNew( expression, originalExpression );

			if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.TypeReferenceNode)
				return CreateExpressionInfoFromTypeReference( expression, originalExpression );

			if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.InstanceReferenceNode)
				return CreateExpressionInfoFromInstanceReference( expression, originalExpression );

			// Any node kind not listed above becomes an error constant covering the whole source
			// text.
			ConstantExpressionInfo constExp = new ConstantExpressionInfo( originalExpression, null, ExpressionResultType.Variant, true );
			constExp.SetErrorInfo( "Syntax Error In Expression.", expression.Span );
			return constExp;
		}

		/// <summary>
		/// Builds one ExpressionInfo per entry in the argument list, keeping positions, so argument
		/// i of the call is element i of the result.
		/// </summary>
		internal static ExpressionInfo[] CreateExpressionInfoArguments( GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ArgumentList arguments, string originalExpression )
		{
			int argsSize = arguments.Count;
			ExpressionInfo[] argumentInfo = new ExpressionInfo[argsSize];

			for (int index = 0; index < argsSize; index++)
			{
				// A null entry in the list becomes a Nothing expression, so the array has no null
				// slots.
				if (arguments[index] == null)
				{
					argumentInfo[index] = NothingExpressionInfo.Create();
				}
				else
				{
					argumentInfo[index] = GenerateExpressionInfo( arguments[index].Expression, originalExpression );
				}
			}

			return argumentInfo;
		}

		/// <summary>
		/// Each Create helper slices its node's text out of the source: zero-based start is
		/// Start.Column - 1 and length is Finish.Column - Start.Column. For example a span from
		/// column 1 to column 7 gives Substring(0, 6), which is then trimmed.
		/// </summary>
		private static ExpressionInfo CreateExpressionInfoFromSimpleName( GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ExpressionNode expression, string originalExpression )
		{
			string expressionString =
				originalExpression.Substring(
				Convert.ToInt32( expression.Span.Start.Column, CultureInfo.InvariantCulture ) - 1,
				Convert.ToInt32( expression.Span.Finish.Column - expression.Span.Start.Column, CultureInfo.InvariantCulture ) ).Trim();

			GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.SimpleNameNode smplExp = expression as GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.SimpleNameNode;
			// A bare name becomes a Variant identifier; its type is only known once it is bound.
			return new IdentifierExpressionInfo( expressionString, ExpressionResultType.Variant, smplExp.Name.Name );
		}

		/// <summary>
		/// Handles a type name used as a value. The identifier is named after the IntrinsicType
		/// enum member, so IntrinsicType.Integer becomes "Integer".
		/// </summary>
		private static ExpressionInfo CreateExpressionInfoFromTypeReference( GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ExpressionNode expression, string originalExpression )
		{
			string expressionString =
				originalExpression.Substring(
				Convert.ToInt32( expression.Span.Start.Column, CultureInfo.InvariantCulture ) - 1,
				Convert.ToInt32( expression.Span.Finish.Column - expression.Span.Start.Column, CultureInfo.InvariantCulture ) ).Trim();

			GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.TypeReferenceNode smplExp = expression as GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.TypeReferenceNode;
			return new IdentifierExpressionInfo(
				expressionString,
				ExpressionResultType.Variant,
				Enum.GetName( typeof(GrapeCity.Enterprise.Data.Expressions.Parser.Trees.IntrinsicType), ( (GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.IntrinsicTypeReference)smplExp.TypeName ).IntrinsicType ) );
		}

		/// <summary>
		/// InstanceType 0 becomes the identifier "Me"; every other instance kind gives the shared
		/// EmptyString.
		/// </summary>
		private static ExpressionInfo CreateExpressionInfoFromInstanceReference( GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ExpressionNode expression, string originalExpression )
		{
			string expressionString =
				originalExpression.Substring(
				Convert.ToInt32( expression.Span.Start.Column, CultureInfo.InvariantCulture ) - 1,
				Convert.ToInt32( expression.Span.Finish.Column - expression.Span.Start.Column, CultureInfo.InvariantCulture ) ).Trim();

			if ((expression as GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.InstanceReferenceNode).InstanceType == 0)
			{
				return new IdentifierExpressionInfo( expressionString, ExpressionResultType.Variant, "Me" /* Instance Reference */ );
			}

			return EmptyString;
		}

		/// <summary>
		/// The operand is converted first, then wrapped with the cast's target type. Both the
		/// mapped ExpressionResultType and the original intrinsic type are kept, because the
		/// mapping loses detail: Short, Integer and Long all become Integer.
		/// </summary>
		private static ExpressionInfo CreateExpressionInfoFromIntrinsicCastExpression( GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ExpressionNode expression, string originalExpression )
		{
			string expressionString =
				originalExpression.Substring(
				Convert.ToInt32( expression.Span.Start.Column, CultureInfo.InvariantCulture ) - 1,
				Convert.ToInt32( expression.Span.Finish.Column - expression.Span.Start.Column, CultureInfo.InvariantCulture ) ).Trim();

			GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.IntrinsicCastNode castExp = expression as GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.IntrinsicCastNode;

			var type = ConvertIntrinsicType( castExp.IntrinsicType );

			return new IntrinsicCastExpressionInfo(
				expressionString,
				GenerateExpressionInfo( castExp.Operand, originalExpression ),
                type,
                castExp.IntrinsicType
            );
		}

		/// <summary>
		/// Maps the parser's intrinsic types to the smaller set of result types; any type not
		/// listed in the switch stays Variant.
		/// </summary>
		private static ExpressionResultType ConvertIntrinsicType( GrapeCity.Enterprise.Data.Expressions.Parser.Trees.IntrinsicType intrinsicType )
		{
			ExpressionResultType type = ExpressionResultType.Variant;
			switch (intrinsicType)
			{
				case GrapeCity.Enterprise.Data.Expressions.Parser.Trees.IntrinsicType.Boolean:
					type = ExpressionResultType.Boolean;
					break;
				case GrapeCity.Enterprise.Data.Expressions.Parser.Trees.IntrinsicType.Date:
					type = ExpressionResultType.DateTime;
					break;
				case GrapeCity.Enterprise.Data.Expressions.Parser.Trees.IntrinsicType.Short:
				case GrapeCity.Enterprise.Data.Expressions.Parser.Trees.IntrinsicType.Integer:
				case GrapeCity.Enterprise.Data.Expressions.Parser.Trees.IntrinsicType.Long:
					type = ExpressionResultType.Integer;
					break;
				case GrapeCity.Enterprise.Data.Expressions.Parser.Trees.IntrinsicType.Decimal:
				case GrapeCity.Enterprise.Data.Expressions.Parser.Trees.IntrinsicType.Single:
				case GrapeCity.Enterprise.Data.Expressions.Parser.Trees.IntrinsicType.Double:
					type = ExpressionResultType.Float;
					break;
				// Byte and Char are grouped with String here, not with the numeric types.
				case GrapeCity.Enterprise.Data.Expressions.Parser.Trees.IntrinsicType.Byte:
				case GrapeCity.Enterprise.Data.Expressions.Parser.Trees.IntrinsicType.Char:
				case GrapeCity.Enterprise.Data.Expressions.Parser.Trees.IntrinsicType.String:
					type = ExpressionResultType.String;
					break;
			}
			return type;
		}

		/// <summary>
		/// Builds constants from literal nodes. Constant and implicit literals are read again from
		/// their text; the other literal kinds take the value the parser already computed and are
		/// typed by node kind.
		/// </summary>
		private static ExpressionInfo CreateExpressionInfoFromLiteral( GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ExpressionNode expression, string originalExpression )
		{
			string expressionString =
				originalExpression.Substring(
				Convert.ToInt32( expression.Span.Start.Column, CultureInfo.InvariantCulture ) - 1,
				Convert.ToInt32( expression.Span.Finish.Column - expression.Span.Start.Column, CultureInfo.InvariantCulture ) ).Trim();

			if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ConstantLiteralNode)
			{
				return ConstantExpressionInfo.Recognize( expressionString, true );
			}
			else if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.StringLiteralNode)
			{
				return new ConstantExpressionInfo( expressionString,
										((GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.StringLiteralNode)expression).Literal,
										ExpressionResultType.String, true );
			}
			else if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ObjectLiteralNode)
			{
				// Object literals are typed String, the same as string literals.
				return new ConstantExpressionInfo( expressionString,
										((GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ObjectLiteralNode)expression).Literal,
										ExpressionResultType.String, true );
			}
			else if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ImplicitLiteralNode)
			{
				return ConstantExpressionInfo.Recognize( expressionString, true );
			}
			else if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.FloatLiteralNode)
			{
				// A floating point constant
				return new ConstantExpressionInfo( expressionString,
										((GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.FloatLiteralNode)expression).Literal,
										ExpressionResultType.Float, true );
			}
			else if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.BooleanLiteralNode)
			{
				// A boolean constant
				return new ConstantExpressionInfo( expressionString,
										( (GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.BooleanLiteralNode)expression ).Literal,
										ExpressionResultType.Boolean, true );
			}
			else if (expression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.DateLiteralNode)
			{
				// A Date constant
				return new ConstantExpressionInfo( expressionString,
										( (GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.DateLiteralNode)expression ).Literal,
										ExpressionResultType.DateTime, true );
			}

			// A literal node of any other kind becomes the shared EmptyString.
			return EmptyString;
		}

		/// <summary>
		/// Converts the operand first, then asks DetermineResultType with Binary as the left
		/// argument; the unary operators checked there only read the right argument.
		/// </summary>
		private static ExpressionInfo CreateExpressionInfoFromUnaryOperator( GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ExpressionNode expression, string originalExpression )
		{
			string expressionString =
				originalExpression.Substring(
				Convert.ToInt32( expression.Span.Start.Column, CultureInfo.InvariantCulture ) - 1,
				Convert.ToInt32( expression.Span.Finish.Column - expression.Span.Start.Column, CultureInfo.InvariantCulture ) ).Trim();

			GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.UnaryOperatorNode unExp = expression as GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.UnaryOperatorNode;
			ExpressionInfo operand = GenerateExpressionInfo( unExp.Operand, originalExpression );

			// The message starts empty, not null, so IsNullOrEmpty below is the check for an
			// error.
			string message = string.Empty;
			bool bLeftConcern = false;
			var result = DetermineResultType( ExpressionResultType.Binary, operand.ResultType, unExp.Operator, ref message, ref bLeftConcern );
			if (!string.IsNullOrEmpty( message ))
			{
				// A type error is recorded on the operand at the operand's span, then copied to
				// the new node along with any errors the operand already had.
				operand.SetErrorInfo( message, unExp.Operand.Span );
			}

			// The left operand slot is null for unary nodes; the single operand goes in the right
			// slot.
			var unaryOpExp = new CompoundExpressionInfo( expressionString, result, null, operand, unExp.Operator );
			if (!operand.IsValid)
			{
				unaryOpExp.AddErrors( operand._errors );
			}
			return unaryOpExp;
		}

		/// <summary>
		/// Converts both operands, gathers their errors, and only if both are valid infers the
		/// result type. Both failure paths return a Variant-typed node that carries the errors.
		/// </summary>
		private static ExpressionInfo CreateExpressionInfoFromBinaryOperator( GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.BinaryOperatorNode expression, string originalExpression )
		{
			string expressionString =
				originalExpression.Substring(
				Convert.ToInt32( expression.Span.Start.Column, CultureInfo.InvariantCulture ) - 1,
				Convert.ToInt32( expression.Span.Finish.Column - expression.Span.Start.Column, CultureInfo.InvariantCulture ) ).Trim();

			string errorMessage = null;
			// Starts as true, and the table-driven operators never change it, so their type errors
			// are put on the left operand.
			bool leftOperandInError = true;

			ExpressionInfo leftOperand = GenerateExpressionInfo( expression.LeftOperand, originalExpression );
			ExpressionInfo rightOperand = GenerateExpressionInfo( expression.RightOperand, originalExpression );

			CompoundExpressionInfo compoundExp;
			GrapeCity.Enterprise.Data.Expressions.Parser.Span expressionSpan = expression.Span;
			bool atLeastOneInError = false;

			// having a compound expression here, so that we can associate error objects to it.
			compoundExp = new CompoundExpressionInfo( expressionString, ExpressionResultType.Variant, leftOperand, rightOperand, expression.Operator );

			// The null checks record "Expression Expected" at the whole operator's span when an
			// operand is missing.
			if ( leftOperand != null )
			{
				if ( !leftOperand.IsValid )
				{
					atLeastOneInError = true;

					compoundExp.AddErrors( leftOperand._errors );
				}
			}
			else
			{
				atLeastOneInError = true;
                compoundExp.SetErrorInfo("Expression Expected", expressionSpan);
			}

			if ( rightOperand != (ExpressionInfo)null )
			{
				if ( !rightOperand.IsValid )
				{
					atLeastOneInError = true;

					compoundExp.AddErrors( rightOperand._errors );
				}
			}
			else
			{
				atLeastOneInError = true;
                compoundExp.SetErrorInfo("Expression Expected", expressionSpan);
            }

			// Types are not inferred when an operand already has errors, so one bad operand does
			// not produce a second message.
			if (atLeastOneInError)
			{
				// One of the operands is in error, return the bad compound
				return compoundExp;
			}

			ExpressionResultType resultType = DetermineResultType( leftOperand.ResultType,
																	rightOperand.ResultType,
																	expression.Operator, ref errorMessage, ref leftOperandInError );

			// The type error is put both on the operand named by leftOperandInError, at that
			// operand's span, and on the compound node, at the full span.
			if (errorMessage != null)
			{
				if (leftOperandInError)
				{
					leftOperand.SetErrorInfo( errorMessage, expression.LeftOperand.Span );
				}
				else
				{
					rightOperand.SetErrorInfo( errorMessage, expression.RightOperand.Span );
				}
				compoundExp.SetErrorInfo( errorMessage, expressionSpan );
				return compoundExp;
			}

			// The result is a new node, so the operands are shared between the discarded first
			// node and this one.
			return new CompoundExpressionInfo( expressionString, resultType, leftOperand, rightOperand, expression.Operator );
		}

		/// <summary>
		/// A dotted name such as "A.B" becomes an identifier named "B" whose qualifier is the
		/// converted tree for "A"; the qualifier is converted recursively and may be any
		/// expression.
		/// </summary>
		private static ExpressionInfo CreateExpressionInfoFromQualified( GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ExpressionNode expression, string originalExpression )
		{
			GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.QualifiedNameNode qualifiedExpression = (GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.QualifiedNameNode)expression;

			string expressionString =
					originalExpression.Substring(
					Convert.ToInt32( qualifiedExpression.Span.Start.Column, CultureInfo.InvariantCulture ) - 1,
					Convert.ToInt32( qualifiedExpression.Span.Finish.Column - qualifiedExpression.Span.Start.Column, CultureInfo.InvariantCulture ) ).Trim();

			return new IdentifierExpressionInfo( expressionString,
												ExpressionResultType.Variant,
												GenerateExpressionInfo( qualifiedExpression.Qualifier, originalExpression ),
												qualifiedExpression.Name.Name );

		}

		/// <summary>
		/// A dictionary lookup becomes a function node with an empty function name: the converted
		/// qualifier is the target, and the key name is the single argument.
		/// </summary>
		private static ExpressionInfo CreateExpressionInfoFromDictionaryLookup( GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ExpressionNode expression, string originalExpression )
		{
			GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.DictionaryLookupNode dictExp = (GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.DictionaryLookupNode)expression;

			string expressionString =
				originalExpression.Substring(
				Convert.ToInt32( dictExp.Span.Start.Column, CultureInfo.InvariantCulture ) - 1,
				Convert.ToInt32( dictExp.Span.Finish.Column - dictExp.Span.Start.Column, CultureInfo.InvariantCulture ) ).Trim();

			ExpressionInfo leftHand = GenerateExpressionInfo( dictExp.Qualifier, originalExpression );

		    // FromString turns the key name into a String constant, since a name has no leading
		    // '='.
		    return new FunctionExpressionInfo( expressionString, ExpressionResultType.Variant, leftHand, "",
		                                       new ExpressionInfo[] {FromString(dictExp.Name.Name)});
		}

		/// <summary>
		/// Builds a node for object creation holding the target type's name, its result type and
		/// the converted constructor arguments.
		/// </summary>
		private static ExpressionInfo CreateExpressionInfoFromNew( GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ExpressionNode expression, string originalExpression )
		{
			GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.NewObjectNode newExpression = (GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.NewObjectNode)expression;

			string expressionString =
				originalExpression.Substring(
				Convert.ToInt32( newExpression.Span.Start.Column, CultureInfo.InvariantCulture ) - 1,
				Convert.ToInt32( newExpression.Span.Finish.Column - newExpression.Span.Start.Column, CultureInfo.InvariantCulture ) ).Trim();

            string typeName = null;
            // Named types keep Variant; only intrinsic targets get a specific result type, from
            // ConvertIntrinsicType.
            ExpressionResultType type = ExpressionResultType.Variant;

			if (newExpression.Target is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.NamedTypeReference)
			{
				GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.TypeName inner = ((GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.NamedTypeReference)newExpression.Target).Name;
				if (inner is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.QualifiedTypeName)
				{
                    typeName = string.Empty;
					// Walks the qualified name from its rightmost part towards the left, putting
					// each part in front. For A.B.C, the text goes "C", then "B.C", and after the
					// loop the simple name A gives "A.B.C".
					while (inner is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.QualifiedTypeName)
					{
						if (typeName != string.Empty)
						{
                            typeName = "." + typeName;
                        }
						typeName = ((GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.QualifiedTypeName)inner).Name.Name + typeName;
                        inner = ((GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.QualifiedTypeName)inner).Qualifier;
					}

					if (inner is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.SimpleTypeName)
					{
						if (typeName != string.Empty)
						{
                            typeName = "." + typeName;
                        }
						typeName = ((GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.SimpleTypeName)inner).Name + typeName;
					}

				}
				else if (inner is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.SimpleTypeName)
				{
					typeName = (inner as GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.SimpleTypeName).Name;
				}
			}
			else if (newExpression.Target is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.IntrinsicTypeReference)
			{
				typeName = Enum.GetName( typeof(GrapeCity.Enterprise.Data.Expressions.Parser.Trees.IntrinsicType), 
					(newExpression.Target as GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.IntrinsicTypeReference).IntrinsicType );
				type = ConvertIntrinsicType( (newExpression.Target as GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.IntrinsicTypeReference).IntrinsicType );
			}

			ExpressionInfo[] arguments;
			// With no argument list the node gets an empty array, never null.
			if (null != newExpression.Arguments)
			{
				int childCount = newExpression.Arguments.Count;
				arguments = new ExpressionInfo[childCount];
				for (int index = 0; index < childCount; index++)
				{
					arguments[index] = GenerateExpressionInfo( newExpression.Arguments[index].Expression, originalExpression );
				}
			}
			else
			{
				arguments = new ExpressionInfo[0];
			}

			return new NewExpressionInfo( expressionString, type, typeName, arguments );

		}

		/// <summary>
		/// Works out the target and function name from the node being called, converts the
		/// arguments, and copies the arguments' errors onto the call node.
		/// </summary>
		private static ExpressionInfo CreateExpressionInfoFromCallOrIndex( GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.ExpressionNode expression, string originalExpression )
		{
			GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.CallOrIndexNode callOrIndexExp = (GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.CallOrIndexNode)expression;

			string expressionString =
				originalExpression.Substring(
				Convert.ToInt32( callOrIndexExp.Span.Start.Column, CultureInfo.InvariantCulture ) - 1,
				Convert.ToInt32( callOrIndexExp.Span.Finish.Column - callOrIndexExp.Span.Start.Column, CultureInfo.InvariantCulture ) ).Trim();

            string functionName = null;
			GrapeCity.Enterprise.Data.Expressions.Parser.Span errorSpan = new GrapeCity.Enterprise.Data.Expressions.Parser.Span();
			string errorMsg = null;
			ExpressionInfo target = null;

			// A bare name gives a function name with no target object.
			if (callOrIndexExp.TargetExpression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.SimpleNameNode)
			{
				functionName = ( callOrIndexExp.TargetExpression as GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.SimpleNameNode ).Name.Name;
			}
			else if (callOrIndexExp.TargetExpression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.QualifiedNameNode)
			{
				// A qualified target gives the last name as the function name and the converted
				// qualifier as the target, so "x.Format(1)" calls "Format" on x.
				GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.QualifiedNameNode qualExp = (GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.QualifiedNameNode)callOrIndexExp.TargetExpression;
				functionName = qualExp.Name.Name;
				target = GenerateExpressionInfo( qualExp.Qualifier, originalExpression );
			}
			else if (callOrIndexExp.TargetExpression is GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters.DictionaryLookupNode)
			{
				target = GenerateExpressionInfo( callOrIndexExp.TargetExpression, originalExpression );
			}

			if (errorMsg != null)
			{
				// Create a constant expression info to store the error
				ConstantExpressionInfo exp = ConstantExpressionInfo.Recognize( expressionString, true );
				exp.SetErrorInfo( errorMsg, errorSpan );
				return exp;
			}

			FunctionExpressionInfo funcExp = new FunctionExpressionInfo( expressionString, ExpressionResultType.Variant, target, functionName, CreateExpressionInfoArguments( callOrIndexExp.Arguments, originalExpression ) );

			// Associate errors on arguments, with method invocation expression.
			IEnumerable<ValidationResults.ErrorInformation> errorInfos = funcExp.Arguments.Select( argument => argument.Validate() )
																							.Where( result => !result.IsValid )
																							.SelectMany( result => result.ErrorDetails );
			foreach (ValidationResults.ErrorInformation errorInfo in errorInfos)
			{
				funcExp.SetErrorInfo( errorInfo.ErrorMessage, errorInfo.ErrorSpan );
			}

			return funcExp;
		}
		#endregion

		#region Determine Result Type Methods

        /// <summary>
        /// Infers an operator's result type from its operands' types. On a type error it sets
        /// message and, for some operators, leftOperandInError, which tells the caller which
        /// operand gets the error. Unary callers pass their operand type as rightResult.
        /// </summary>
        internal static ExpressionResultType DetermineResultType( ExpressionResultType leftResult , ExpressionResultType rightResult ,
            OperatorType operatorType , ref string message , ref bool leftOperandInError )
        {
            switch( operatorType )
            {
                // Unary plus and negation keep Integer and Float, turn Boolean into Integer, and
                // give Variant for String or Variant. Any other type sets the message and breaks
                // to the fallback code at the end of the method.
                case OperatorType.UnaryPlus:
                case OperatorType.Negate:
                    if( rightResult == ExpressionResultType.Integer || rightResult == ExpressionResultType.Float )
                        return rightResult;
                    if( rightResult == ExpressionResultType.Boolean )
                        return ExpressionResultType.Integer;
                    if( rightResult == ExpressionResultType.String || rightResult == ExpressionResultType.Variant ) {
                        return ExpressionResultType.Variant;
                    }
                    message = "Operand must be of type integer or float";
                    leftOperandInError = false;
                    break;
                // The table lookup casts both enum values to int to index row and column; an Error
                // cell sets the message and Error is still returned to the caller.
                case OperatorType.Plus:
                    {
                        ExpressionResultType type = PlusExpressionResults[ ( int )leftResult ][ ( int )rightResult ];
                        if( type == ExpressionResultType.Error )
                        {
                            message = "Operator is not valid for type " + leftResult.ToString() + " and " + rightResult.ToString();
                        }
                        return type;
                    }

                case OperatorType.Minus:
                case OperatorType.Multiply:
                case OperatorType.Modulus:
                    {
                        ExpressionResultType type = ArithExpressionResults[ ( int )leftResult ][ ( int )rightResult ];
                        if( type == ExpressionResultType.Error )
                        {
                            message = "Operator is not valid for type " + leftResult.ToString() + " and " + rightResult.ToString();
                        }
                        return type;
                    }

                case OperatorType.Divide:
                case OperatorType.Power:
                    {
                        ExpressionResultType type = DivPowExpressionResults[ ( int )leftResult ][ ( int )rightResult ];
                        if( type == ExpressionResultType.Error )
                        {
                            message = "Operator is not valid for type " + leftResult.ToString() + " and " + rightResult.ToString();
                        }
                        return type;
                    }

                case OperatorType.IntegralDivide:
                    {
                        ExpressionResultType type = DivIntExpressionResults[ ( int )leftResult ][ ( int )rightResult ];
                        if( ExpressionResultType.Error == type )
                        {
                            message = "Operator is not valid for type " + leftResult.ToString() + " and " + rightResult.ToString();
                        }
                        return type;
                    }

                // Comparisons: a Variant on either side gives Variant, and equal types give
                // Boolean before the DateTime check. So DateTime = DateTime is Boolean and
                // DateTime = Integer is an error. A String against another type gives Variant, and
                // mixed numbers such as Integer < Float give Boolean.
                case OperatorType.Equals:
                case OperatorType.NotEquals:
                case OperatorType.LessThan:
                case OperatorType.LessThanEquals:
                case OperatorType.GreaterThan:
                case OperatorType.GreaterThanEquals:
                    if( leftResult == ExpressionResultType.Variant || rightResult == ExpressionResultType.Variant )
                    {
                        return ExpressionResultType.Variant;
                    }

                    if( leftResult == rightResult )
                        return ExpressionResultType.Boolean;

                    if( leftResult == ExpressionResultType.DateTime || rightResult == ExpressionResultType.DateTime )
                    {
                        message = "Operator is not valid for type " + leftResult.ToString() + " and " + rightResult.ToString();
                        leftOperandInError = true;
                        return ExpressionResultType.Error;
                    }

                    if( leftResult == ExpressionResultType.String || rightResult == ExpressionResultType.String )
                    {
                        return ExpressionResultType.Variant;
                    }

                    return ExpressionResultType.Boolean;

                // Is gives Boolean whatever the operand types; neither switch below changes the
                // returned type.
                case OperatorType.Is:
                    switch( leftResult )
                    {
                        case ExpressionResultType.String:
                        case ExpressionResultType.Variant:
                        case ExpressionResultType.VariantArray:
                            break;
                        default:
                            string.Concat( message, string.Format( "'Is' requires operands that have reference types, but this operand has the value type '{0}'.", leftResult ) );
                            leftOperandInError = true;
                            break;
                    }

                    switch( rightResult )
                    {
                        case ExpressionResultType.String:
                        case ExpressionResultType.Variant:
                        case ExpressionResultType.VariantArray:
                            break;
                        default:
                            string.Concat( message, string.Format( "'Is' requires operands that have reference types, but this operand has the value type '{0}'.", rightResult ) );
                            break;
                    }

                    return ExpressionResultType.Boolean;

                // Like: a Variant on either side gives Variant and two Strings give Boolean.
                // Otherwise it is an error, blamed on the left operand when it is not a String;
                // for String Like Integer the right operand is blamed.
                case OperatorType.Like:
                    if( leftResult == ExpressionResultType.Variant || rightResult == ExpressionResultType.Variant ) {
                        return ExpressionResultType.Variant;
                    }
                    else if( leftResult == ExpressionResultType.String && rightResult == ExpressionResultType.String )
                    {
                        return ExpressionResultType.Boolean;
                    }
                    else
                    {
                        message = "Both arguments must be of type string";
                        leftOperandInError = leftResult != ExpressionResultType.String;
                        return ExpressionResultType.Error;
                    }

                // Concatenation gives String for every pair of operand types, with no checks.
                case OperatorType.Concatenate:
                    return ExpressionResultType.String;

                // The short-circuit operators follow the same order of checks as the comparisons,
                // except that two equal non-DateTime types are not tested separately; they end in
                // Boolean anyway.
                case OperatorType.OrElse:
                case OperatorType.AndAlso:
                    if( leftResult == ExpressionResultType.Variant || rightResult == ExpressionResultType.Variant )
                    {
                        return ExpressionResultType.Variant;
                    }

                    if( leftResult == ExpressionResultType.DateTime || rightResult == ExpressionResultType.DateTime )
                    {
                        message = "Operator is not valid for type " + leftResult.ToString() + " and " + rightResult.ToString();
                        leftOperandInError = true;
                        return ExpressionResultType.Error;
                    }

                    if( leftResult == ExpressionResultType.String || rightResult == ExpressionResultType.String )
                    {
                        return ExpressionResultType.Variant;
                    }

                    return ExpressionResultType.Boolean;

                // Not keeps Boolean, turns Integer and Float into Integer, and gives Variant for
                // String or Variant; any other type sets the message and breaks to the fallback
                // code.
                case OperatorType.Not:
                    if( rightResult == ExpressionResultType.Boolean ) return ExpressionResultType.Boolean;

                    if( rightResult == ExpressionResultType.Integer || rightResult == ExpressionResultType.Float )
                        return ExpressionResultType.Integer;

                    if( rightResult == ExpressionResultType.String || rightResult == ExpressionResultType.Variant ) {
                        return ExpressionResultType.Variant;
                    }

                    message = "Operand type be either of type boolean or integer or float.";
                    leftOperandInError = false;
                    break;

                case OperatorType.Or:
                case OperatorType.And:
                case OperatorType.Xor:
                    {
                        ExpressionResultType type = LogicalExpressionResults[ ( int )leftResult ][ ( int )rightResult ];
                        if( type == ExpressionResultType.Error )
                        {
                            message = "Operator is not valid for type " + leftResult.ToString() + " and " + rightResult.ToString();
                        }
                        return type;
                    }

                // Shifts check each side separately: Integer, Float and Boolean are accepted,
                // while String and Variant make the result Variant. Any other type sets a message,
                // and the left side's message replaces the right side's.
                case OperatorType.ShiftLeft:
                case OperatorType.ShiftRight:
                    {
                        bool bIsVariant = false;
                        switch( rightResult )
                        {
                            case ExpressionResultType.Integer:
                            case ExpressionResultType.Float:
                                break;
                            default:
                                if( rightResult != ExpressionResultType.Boolean )
                                {
                                    if( ( rightResult == ExpressionResultType.String ) || ( rightResult == ExpressionResultType.Variant ) )
                                    {
                                        bIsVariant = true;
                                    }
                                    else
                                    {
                                        message = "Right argument must be an integer for a shift operator.";
                                        leftOperandInError = false;
                                    }
                                }
                                break;
                        }

                        switch( leftResult )
                        {
                            case ExpressionResultType.Integer:
                            case ExpressionResultType.Float:
                                break;
                            default:
                                if( leftResult != ExpressionResultType.Boolean )
                                {
                                    if( ( leftResult == ExpressionResultType.String ) || ( leftResult == ExpressionResultType.Variant ) )
                                    {
                                        bIsVariant = true;
                                    }
                                    else
                                    {
                                        message = "Left argument must be an integer for a shift operator.";
                                        leftOperandInError = true;
                                    }
                                }
                                break;
                        }

                        // This checks for a non-null message, so it relies on the caller passing
                        // null; the binary-operator path does.
                        if( message != null ) return ExpressionResultType.Error;

                        if( bIsVariant ) return ExpressionResultType.Variant;

                        // For example Integer << Boolean gives Integer, while String << Integer
                        // gives Variant.
                        return ExpressionResultType.Integer;
                    }
            }

            // Reached after a unary type error, or for an operator with no case above. A Variant
            // on either side gives Variant, otherwise String; after a unary error the left
            // argument is the Binary placeholder the unary path passes in.
            if( leftResult == ExpressionResultType.Variant )
            {
                return ExpressionResultType.Variant;
            }

            if( rightResult == ExpressionResultType.Variant )
            {
                return ExpressionResultType.Variant;
            }

            return ExpressionResultType.String;
        }
		#endregion
		#endregion

        #region Internal Expression Binding
        /// <summary>
        /// Gets the expression string.
        /// </summary>
        /// <returns>The expression string.</returns>
        public virtual string GenerateExpressionString()
		{
			// The base class returns the stored text unchanged; derived types can override this to
			// build the string from their parts.
			return Expression;
		}
		#endregion

		#region Validation Method

		private static bool ValidCollectionName(string collectionName)
		{
			// Compares with the word "Fields" using the invariant culture and ignoring case, so
			// "fields" and "FIELDS" both match.
			return 0 == CultureInfo.InvariantCulture.CompareInfo.Compare( collectionName, "Fields", CompareOptions.IgnoreCase );
		}

		#endregion

		#region Comparison
		/// <summary>
		///Decides if the expression is an empty string
		/// </summary>
		public bool IsEmptyString
		{
			get
			{
				// The reference check is the fast path; otherwise any instance with EmptyString's
				// text and the same IsExpression value counts as empty.
				return ReferenceEquals(this, EmptyString) || this.Equals(EmptyString);
			}
		}
		/// <summary>
		/// Returns the HashCode of the expression
		/// </summary>
		/// <returns>Int. representing the HashCode</returns>
		public override int GetHashCode()
		{
			// Uses the same two inputs as Equals, so equal instances always hash the same.
			return Expression.GetHashCode()  ^ IsExpression.GetHashCode();
		}
		/// <summary>
		/// Returns the compariosn result of the parameter and expression
		/// </summary>
		/// <param name="expression">Object to compare with expression</param>
		/// <returns>Returns true if the object is an expression and are identical else false</returns>
		public override bool Equals(object expression)
		{
			// A non-ExpressionInfo argument becomes null through the as cast, so Equals returns
			// false.
			return Equals(expression as ExpressionInfo);
		}
		/// <summary>
		/// Returns the comparison result with this expression
		/// </summary>
		/// <param name="expression">The expresion to compare with</param>
		/// <returns>Returns true if the two expressions are identical</returns>
		public virtual bool Equals(ExpressionInfo expression)
		{
			// Equality compares only IsExpression and the ordinal expression text. The result type
			// and errors are ignored, so two nodes with the same text but different ResultType are
			// equal.
			return (object)expression != null &&
			( IsExpression == expression.IsExpression ) &&
			 ( string.CompareOrdinal( Expression, expression.Expression ) == 0 );
		}
        private static bool EqualsImp(ExpressionInfo expression1, ExpressionInfo expression2)
        {
            // Two nulls count as equal, and null never equals a non-null instance.
            if ((object)expression1 != null)
            {
                return expression1.Equals(expression2);
            }
            else if ((object)expression2 != null)
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Returns the comparison result of the two expressions
        /// </summary>
        /// <param name="expression1">The first expression</param>
        /// <param name="expression2">The second expression</param>
        /// <returns>True if the two are identical else false</returns>
        public static bool operator ==(ExpressionInfo expression1, ExpressionInfo expression2)
		{
			// The operands are passed in reverse order; this has no effect, because Equals
			// compares the same fields whichever side it is called on.
			return EqualsImp(expression2 , expression1);
		}

		/// <summary>
		/// Compariosn for non equality between the two expressions
		/// </summary>
		/// <param name="expression1">The first expression</param>
		/// <param name="expression2">The second expression</param>
		/// <returns>True if the two are non identical else false</returns>
		public static bool operator !=(ExpressionInfo expression1, ExpressionInfo expression2)
		{
			return !EqualsImp(expression2 , expression1);
		}

		/// <summary>
		/// Compairs this object with the passed parameter
		/// </summary>
		/// <param name="obj">Object representing the other object</param>
		/// <returns>0 id identical, else non-zero</returns>
		public int CompareTo(object obj)
		{
			// Null and any object that is not an ExpressionInfo sort before this instance, since
			// the method returns 1.
			if (obj is ExpressionInfo)
			{
				// With the same IsExpression value the texts are compared with string.CompareTo,
				// which depends on the current culture.
				if (IsExpression == ((ExpressionInfo) obj).IsExpression)
					return Expression.CompareTo(((ExpressionInfo) obj).Expression);
				// When IsExpression differs, the flag decides the order: false sorts before true,
				// so plain values come before expressions.
				return IsExpression.CompareTo(((ExpressionInfo) obj).IsExpression);
			}
			return 1;
		}
		#endregion

		#region Designer Converter
		/// <summary>
		/// Design-time converter named by the class's TypeConverter attribute; it converts between
		/// instances and their string form.
		/// </summary>
		internal class ExpressionInfoConverter : TypeConverter
		{
			public override bool CanConvertFrom(ITypeDescriptorContext context, Type sourceType)
			{
				// Only strings are accepted as a source; other source types are not passed on to
				// the base class.
				return (sourceType == typeof (string));
			}

			public override object ConvertFrom(ITypeDescriptorContext context, CultureInfo culture, object value)
			{
				// Null becomes "", which FromString turns into the shared EmptyString.
				if ((value == null) || (value is string))
					return FromString(((string) value) ?? "");
				return base.ConvertFrom(context, culture, value);
			}

			public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType)
			{
				// Conversion to string is always offered; other target types go to the base class.
				if (destinationType == typeof (string))
					return true;
				return base.CanConvertTo(context, destinationType);
			}

			public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType)
			{
				if (destinationType == typeof(string))
				{
					// The cast throws InvalidCastException when the value is neither null nor an
					// ExpressionInfo.
					ExpressionInfo expression = (ExpressionInfo)value;
					// Null and empty-string expressions both become "", and every other instance
					// uses ToString, which adds the '=' marker for expressions.
					if ( expression != null && !expression.IsEmptyString)
						return expression.ToString();
					return string.Empty;
				}
				return base.ConvertTo(context, culture, value, destinationType);
			}
		}
		#endregion
	}
}
