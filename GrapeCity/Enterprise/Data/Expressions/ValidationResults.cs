using System;
using GrapeCity.Enterprise.Data.Expressions.Parser;

namespace GrapeCity.Enterprise.Data.Expressions {
	/// <summary>
	/// Represents the results of parsing an expression
	/// </summary>
	[Serializable]
	public sealed class ValidationResults {
		private ErrorInformation[]? _errors;

		/// <summary>
		/// Shared result for a successful parse
		/// </summary>
		internal static readonly ValidationResults Valid = new ValidationResults();

		/// <summary>
		/// Represents a single error encountered while parsing
		/// </summary>
		[Serializable]
		public sealed class ErrorInformation {
			private string _errorMessage;
			private Span _errorSpan;

			internal ErrorInformation(string message, Span span) {
				_errorMessage = message;
				_errorSpan = span;
			}

			/// <summary>
			/// Error message text
			/// </summary>
			public string ErrorMessage {
				get { return _errorMessage; }
			}

			/// <summary>
			/// The specific error span
			/// </summary>
			public Span ErrorSpan {
				get { return _errorSpan; }
			}
		}

		private ValidationResults() {
		}

		internal ValidationResults(string errorMessage, Span errorSpan)
			: this(new ErrorInformation[] { new ErrorInformation(errorMessage, errorSpan) }) {
		}

		internal ValidationResults(ErrorInformation[]? errors) {
			_errors = errors;
		}

		/// <summary>
		/// When both inputs are valid, _errors stays null, which IsValid treats as valid.
		/// </summary>
		internal ValidationResults(ValidationResults resultsLeft, ValidationResults resultsRight) {
			if(resultsLeft.IsValid && resultsRight.IsValid)
				return;
			// If only one side has errors, its array is shared, not copied.
			if(resultsLeft.IsValid)
				_errors = resultsRight.ErrorDetails;
			else if(resultsRight.IsValid)
				_errors = resultsLeft.ErrorDetails;
			else {
				// Example: two left errors and one right error give a three-element array with the
				// left errors first.
				_errors = new ErrorInformation[resultsLeft.ErrorDetails!.Length + resultsRight.ErrorDetails!.Length];
				int index = 0;
				foreach(ErrorInformation error in resultsLeft.ErrorDetails)
					_errors[index++] = error;
				foreach(ErrorInformation error in resultsRight.ErrorDetails)
					_errors[index++] = error;
			}
		}

		/// <summary>
		/// Returns true if the expression parsed successfully
		/// </summary>
		public bool IsValid {
			// Both a null array and an empty array mean a successful parse.
			get { return _errors == null || _errors.Length == 0; }
		}

		/// <summary>
		/// Returns detailed error information
		/// </summary>
		public ErrorInformation[]? ErrorDetails {
			get { return _errors; }
		}
	}
}
