using System;

namespace GrapeCity.Enterprise.Data.Expressions {
	/// <summary>
	/// Represents the Nothing constant.
	/// </summary>
	[Serializable]
	public sealed class NothingExpressionInfo : ExpressionInfo {
		// always return the same expression for nothing so that one can be used anywhere
		private static readonly NothingExpressionInfo _singleton = new NothingExpressionInfo();

		/// <summary>
		/// The constructor is private so Create always hands out the one shared instance and its
		/// fixed text "Nothing".
		/// </summary>
		private NothingExpressionInfo()
			: base("Nothing", ExpressionResultType.Variant) {
		}

		/// <summary>
		/// Create a NothingExpressionInfo
		/// </summary>
		/// <returns></returns>
		public static NothingExpressionInfo Create() {
			return _singleton;
		}

		/// <summary>
		/// The text is fixed at construction, so there is nothing to rebuild.
		/// </summary>
		public override string GenerateExpressionString() {
			return Expression;
		}

		/// <summary>
		/// Any Nothing node equals any other, matching the type-based hash below.
		/// </summary>
		public override bool Equals(ExpressionInfo? expression) {
			// no point in checking whether "expression == null" because this method will never be called by a null receiver
			return expression is NothingExpressionInfo;
		}

		public override int GetHashCode() {
			return typeof(NothingExpressionInfo).GetHashCode();
		}
	}
}
