/*
 * Checks a list of gradient ranges so that each range's upper bound is strictly above the one
 * before it. It returns the ranges that pass, in their original order.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports;
using GrapeCity.ActiveReports.Extensibility.Chart;
using GrapeCity.ActiveReports.Internal;
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class RangeValidator2 : ValidatorBase<List<IGradientRange>>
	{
		public RangeValidator2(bool strictMode = true) : base(strictMode)
		{
		}

		public override List<IGradientRange> validate(List<IGradientRange> ranges, string path, object context)
		{
			double? rangeTo = default;

			System.Nullable<double> previousTo;
			previousTo = new Nullable<double>();

			// Null or empty input is returned as is, not copied.
			if ((ranges != null ? 1 : 0) == 0 || ranges.Count == 0)
			{
				return ranges;
			}
			var result = new List<IGradientRange>();

			using (var enumerator = ranges.GetEnumerator()) while ((enumerator.MoveNext()))
			{
				var range = enumerator.Current;

				// A null range, or one without a to value, ends the scan; the ranges accepted so
				// far are returned and the rest are dropped.
				if ((range == null ? 0 : 1) == 0)
				{
					break;
				}
				var option = range.option();
				// The error is reported against the range's option when it has one, and against
				// the range itself otherwise.
				var source = (!option.HasValue ? 0 : 1) != 0 ? (object)option : range;
				var bound = range.to;

				if ((bound.HasValue ? 1 : 0) == 0)
				{
					break;
				}

				if ((previousTo.HasValue ? 1 : 0) != 0)
				{
					bound = previousTo;
					rangeTo = range.to;
					// Raises a validation error when the previous bound is not below this one:
					// bounds 10, 20, 15 fail at 15. If the call returns instead of throwing, the
					// scan stops there.
					if ((!(bound.GetValueOrDefault() >= rangeTo.GetValueOrDefault()) ? 1 : 0) == 0 & (bound.HasValue & rangeTo.HasValue))
					{
						this.ThrowValidationError<object>(source, path, context, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(16), Array.Empty<object>());
						break;
					}
				}
				ArrayExtensions.Append(result, new[] { range });
				previousTo = range.to;
			}
			return result;
		}
	}
}
