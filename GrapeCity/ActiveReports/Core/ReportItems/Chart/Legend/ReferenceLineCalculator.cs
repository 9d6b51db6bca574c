/*
 * Reduces a list of nullable values to the single value a reference line is drawn at, according to
 * the line's aggregate kind, and delegates each statistic to StatisticsCalculator. A null list, an
 * empty list, a null line or an unset aggregate all return null. For percentile, the type and k
 * come from the line's arguments, defaulting to inclusive and 0.5 when there are no arguments.
 */
using System;
using System.Collections.Generic;

using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{

	internal class ReferenceLineCalculator
	{
		public static double ? aggregate(List<double ? > values, IReferenceLine referenceLine)
		{
			ReferenceLineAggregate ? aggregateType = null;

			// An empty list leaves aggregateType null, so the next check returns null without
			// calling any statistic.
			if (values != null && values.Count > 0 && referenceLine != null)
			{
				aggregateType = referenceLine.aggregate;
			}

			if (values == null || aggregateType == null)
			{
				return null;
			}

			switch (aggregateType.GetValueOrDefault())
			{
				case ReferenceLineAggregate.sum:
					return StatisticsCalculator.Sum(values);
				case ReferenceLineAggregate.count:
					return StatisticsCalculator.Count(values);
				case ReferenceLineAggregate.max:
					return StatisticsCalculator.Max(values);
				case ReferenceLineAggregate.min:
					return StatisticsCalculator.Min(values);
				case ReferenceLineAggregate.average:
					return StatisticsCalculator.Average(values);
				case ReferenceLineAggregate.median:
					return StatisticsCalculator.Median(values);
				case ReferenceLineAggregate.percentile:
					ReferenceLinePercentileType percentileType;
					double k;

					if (referenceLine.arguments != null)
					{
						percentileType = referenceLine.arguments.percentileType;
					}
					else
					{
						percentileType = ReferenceLinePercentileType.inc;
					}

					if (referenceLine.arguments != null)
					{
						k = referenceLine.arguments.k;
					}
					else
					{
						k = .5;
					}

					// Any percentile type other than inc falls through to the exclusive
					// calculation.
					if (percentileType == ReferenceLinePercentileType.inc)
					{
						return StatisticsCalculator.PercentileINC(values, k);
					}

					return StatisticsCalculator.PercentileEXC(values, k);
			}

			// Reached only for an aggregate kind that no case handles.
			return null;
		}

	}
}
