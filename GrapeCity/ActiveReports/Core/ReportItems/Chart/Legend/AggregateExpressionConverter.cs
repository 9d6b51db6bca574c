/*
 * Rewrites a chart value expression as text so that it is aggregated with the chosen legend
 * aggregate type. The public Convert first drops an outer aggregate call. For Range it recurses
 * into a Max minus Min pair; otherwise it wraps the inner expression in the function name that
 * AggregateToString supplies. The private overloads walk operator trees and strip the function
 * calls that the new aggregate replaces, so the same aggregation is not applied twice.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition;
using GrapeCity.Enterprise.Data.Expressions;
using System;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class AggregateExpressionConverter
	{
		/// <summary>
		/// Function names treated as aggregates. An outer call to any of these is unwrapped before
		/// re-aggregating, unless its name contains Count.
		/// </summary>
		private static string[] aggrMethods = new string[20]
		{
			"AggregateIf",
			"Avg",
			"Count",
			"CountDistinct",
			"CountRows",
			"CrossAggregate",
			"CumulativeTotal",
			"DistinctSum",
			"First",
			"Last",
			"Min",
			"Median",
			"Max",
			"Mode",
			"RunningValue",
			"StDev",
			"StDevP",
			"Sum",
			"Var",
			"VarP"
		};

		/// <summary>
		/// Aggregates stripped from a function operand whenever any mapped aggregate is applied,
		/// even a different one, so Max(x) under Sum leaves only x.
		/// </summary>
		private static string[] commonMethods = new string[4]
		{
			"Sum",
			"Min",
			"Max",
			"Avg"
		};

		/// <summary>
		/// A null input yields an empty-string expression, and constants pass through unchanged. A
		/// non-null separator is appended as a quoted second argument of the aggregate call.
		/// </summary>
		public static ExpressionInfo Convert(ExpressionInfo info, AggregateType aggregate, string separator = null)
		{
			ExpressionInfo expressionInfo = info;
			if (info == null)
			{
				return ExpressionInfo.EmptyString;
			}
			if (info.IsConstant)
			{
				return info;
			}
			FunctionExpressionInfo functionExpressionInfo = info as FunctionExpressionInfo;
			// Count, CountDistinct and CountRows keep their call. For other aggregates only the
			// first argument is kept, so a Sum over a field converted with Average ends up as Avg
			// over that field.
			if (functionExpressionInfo != null && aggrMethods.Contains(functionExpressionInfo.MethodName) && !functionExpressionInfo.MethodName.Contains("Count"))
			{
				expressionInfo = functionExpressionInfo.Arguments.First();
			}
			// With the default aggregate type, the unwrapped expression is returned as it is.
			if (aggregate != default(AggregateType))
			{
				if (aggregate == AggregateType.Range)
				{
					// Range has no single function, so it is built as the Max form minus the Min
					// form of the same inner expression. The separator is not passed on.
					return ExpressionInfo.FromString("=" + Convert(expressionInfo, AggregateType.Max).Expression + " - " + Convert(expressionInfo, AggregateType.Min).Expression);
				}
				string text = AggregateToString(aggregate);
				CompoundExpressionInfo compoundExpressionInfo = expressionInfo as CompoundExpressionInfo;
				if (compoundExpressionInfo != null)
				{
					// The aggregate name is prefixed directly to the rebuilt operator expression,
					// with no parentheses added here.
					return ExpressionInfo.FromString("=" + text + Convert(compoundExpressionInfo, aggregate).Expression);
				}
				FunctionExpressionInfo functionExpressionInfo2 = expressionInfo as FunctionExpressionInfo;
				if (functionExpressionInfo2 != null)
				{
					// Reached when the inner expression is itself an aggregate call, such as a
					// Count or an aggregate nested inside the one just unwrapped.
					if (aggrMethods.Contains(functionExpressionInfo2.MethodName))
					{
						if (separator != null)
						{
							return ExpressionInfo.FromString("=" + functionExpressionInfo2.MethodName + "(" + functionExpressionInfo2.Arguments.First().Expression + ",\"" + separator + "\")");
						}
						return Convert(functionExpressionInfo2, aggregate);
					}
					// A non-aggregate function is not stripped by the private Convert because its
					// name is not in commonMethods, so the whole call is wrapped.
					return ExpressionInfo.FromString("=" + text + "(" + StringFromInfo(Convert(functionExpressionInfo2, aggregate), separator) + ")");
				}
				return ExpressionInfo.FromString("=" + text + "(" + StringFromInfo(expressionInfo, separator) + ")");
			}
			return expressionInfo;
		}

		private static string StringFromInfo(ExpressionInfo info, string separator = null)
		{
			if (separator != null)
			{
				return info.Expression + ",\"" + separator + "\"";
			}
			return info.Expression;
		}

		/// <summary>
		/// Rebuilds the operator tree bottom-up and strips matching aggregate calls from each
		/// operand. The new node gets an empty expression string but keeps the result type and the
		/// operator.
		/// </summary>
		private static CompoundExpressionInfo Convert(CompoundExpressionInfo info, AggregateType aggregate)
		{
			ExpressionInfo infoLeft = info.InfoLeft;
			ExpressionInfo infoRight = info.InfoRight;
			CompoundExpressionInfo compoundExpressionInfo = infoLeft as CompoundExpressionInfo;
			if (compoundExpressionInfo != null)
			{
				infoLeft = Convert(compoundExpressionInfo, aggregate);
			}
			CompoundExpressionInfo compoundExpressionInfo2 = infoRight as CompoundExpressionInfo;
			if (compoundExpressionInfo2 != null)
			{
				infoRight = Convert(compoundExpressionInfo2, aggregate);
			}
			FunctionExpressionInfo functionExpressionInfo = infoLeft as FunctionExpressionInfo;
			if (functionExpressionInfo != null)
			{
				infoLeft = Convert(functionExpressionInfo, aggregate);
			}
			FunctionExpressionInfo functionExpressionInfo2 = infoRight as FunctionExpressionInfo;
			if (functionExpressionInfo2 != null)
			{
				infoRight = Convert(functionExpressionInfo2, aggregate);
			}
			return new CompoundExpressionInfo(string.Empty, info.ResultType, infoLeft, infoRight, info.OperatorType);
		}

		private static ExpressionInfo Convert(FunctionExpressionInfo info, AggregateType aggregate)
		{
			// With Sum, for example, Sum(x) and Max(x) both reduce to x, while Median(x) stays as
			// it is.
			if (info.MethodName == AggregateToString(aggregate) || (commonMethods.Contains(info.MethodName) && AggregateToString(aggregate) != string.Empty))
			{
				return ExpressionInfo.FromString(info.Arguments.First().Expression);
			}
			return info;
		}

		/// <summary>
		/// Count and CountOfAll both map to Count, and List maps to First. Unlisted values,
		/// including Range, give an empty string.
		/// </summary>
		private static string AggregateToString(AggregateType agg)
		{
			string result = string.Empty;
			switch (agg)
			{
			case AggregateType.Average:
				result = "Avg";
				break;
			case AggregateType.Count:
				result = "Count";
				break;
			case AggregateType.CountOfAll:
				result = "Count";
				break;
			case AggregateType.CountDistinct:
				result = "CountDistinct";
				break;
			case AggregateType.Last:
				result = "Last";
				break;
			case AggregateType.Max:
				result = "Max";
				break;
			case AggregateType.Min:
				result = "Min";
				break;
			case AggregateType.PopulationStandardDeviation:
				result = "StDevP";
				break;
			case AggregateType.PopulationVariance:
				result = "VarP";
				break;
			case AggregateType.StandardDeviation:
				result = "StDev";
				break;
			case AggregateType.Sum:
				result = "Sum";
				break;
			case AggregateType.Variance:
				result = "Var";
				break;
			case AggregateType.List:
				result = "First";
				break;
			}
			return result;
		}
	}
}
