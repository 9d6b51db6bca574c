using System;
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using System.Runtime.Serialization;

namespace GrapeCity.Enterprise.Data.Expressions.Evaluation
{
	/// <summary>
	/// The exception that is thrown when a call to an expression operation is invalid.
	/// </summary>
	[Serializable]
	public sealed class InvalidVariantOperationException : InvalidOperationException
	{
		internal InvalidVariantOperationException()
		{
		}

		internal InvalidVariantOperationException(string message)
			: base(message)
		{
		}

		internal InvalidVariantOperationException(string message, Exception inner)
			: base(message, inner)
		{
		}

		internal InvalidVariantOperationException(string message, string operationName, List<Variant> operands)
			: base(message)
		{
			// The public properties read these keys back, so an instance built by another
			// constructor throws when OperationName or Operands is read.
			Data.Add("OperationName", operationName);
			Data.Add("Operands", operands);
		}

		/// <summary>
		/// Used when deserializing; the Data entries, including OperationName and Operands, are
		/// restored with the exception.
		/// </summary>
		InvalidVariantOperationException(SerializationInfo info, StreamingContext context)
			: base(info, context)
		{ }

		/// <summary>
		/// Gets the name of the operation that failed.
		/// </summary>
		public string OperationName => Data["OperationName"].ToString();

		/// <summary>
		/// Gets the operands that failed the operation.
		/// </summary>
		public List<Variant> Operands => (List<Variant>)Data["Operands"];

		/// <summary>
		/// Gets a valid InvalidVariantOperationException based on the error Key.
		/// </summary>
		public static InvalidVariantOperationException CreateForGrouping(Variant errorKey)
		{
			var exp = new InvalidVariantOperationException("Group expression evaluation failed.", "Evaluate", new List<Variant> { errorKey });
			// The indexer is used rather than Add, so setting the stage cannot fail on a duplicate
			// key.
			exp.Data["Stage"] = "Grouping";
			return exp;
		}

		private const string evaluationErrorMessage = "The operation is not applicable for the given argument(s).";
		/// <summary>
		/// CallerMemberName fills methodName with the calling member, so the failing operation is
		/// named without passing it explicitly.
		/// </summary>
		internal static Exception EvaluationError(Variant variant, [CallerMemberName] string methodName = null) =>
			new InvalidVariantOperationException(evaluationErrorMessage, methodName, new List<Variant> { variant });
	}
}
