/*
 * Stacks point values per x-value index and then rescales them against the spread of each index,
 * and serves as the plot layout only for bar plots. The stacking pass walks every filtered point
 * of each series in order. It keeps separate running totals for non-negative and negative values,
 * and stores each point's base as its previous display value and the new total as its display
 * value. ComputePercentages reads these display pairs back, finds the largest and smallest per
 * index and divides by their difference.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PointStackLayout : CartesianPlotLayout, IPlotLayoutBuilder, IInterfaceQueryable
	{
		/// <summary>
		/// Series order decides stacking order. Values 3, -2 and 4 at one index give display 3 with
		/// no base, -2 with no base, and 7 with base 3.
		/// </summary>
		protected override void __nadf55b04cde93a2dd6bc0f29(List<ICartesianSeriesView> groups, String catFieldName, String valueFieldName)
		{
			double? lastXvalue = null;
			double? lastYvalue = null;
			BucketDictionary<double?, double?> posHash = new BucketDictionary<double?, double?>();
			BucketDictionary<double?, double?> negHash = new BucketDictionary<double?, double?>();
			foreach (ICartesianSeriesView group in groups)
			{
				List<IPointView> list = group._filterPointViews();
				foreach (IPointView item2 in list)
				{
					double? xValueMember = item2._getXValueIndex();
					lastYvalue = item2._value();
					// A missing value counts as zero, so it joins the positive stack, adds nothing
					// and shows the current running total.
					if (lastYvalue == null)
					{
						lastYvalue = new double?(0);
					}
					if (lastYvalue >= 0)
					{
						lastXvalue = posHash._get(xValueMember);
						// Range points with nothing below them get a base of 0 instead of null.
						if (item2._isRangePointView() && lastXvalue == null)
						{
							lastXvalue = new double?(0);
						}
						lastYvalue = (lastYvalue == null ? null : new double?(lastYvalue.Value + ((lastXvalue == null) ? 0 : lastXvalue.Value)));
						posHash._set(xValueMember, lastYvalue);
					}
					else
					{
						lastXvalue = negHash._get(xValueMember);
						if (item2._isRangePointView() && lastXvalue == null)
						{
							lastXvalue = new double?(0);
						}
						lastYvalue = (lastYvalue == null ? null : new double?(lastYvalue.Value + ((lastXvalue == null) ? 0 : lastXvalue.Value)));
						negHash._set(xValueMember, lastYvalue);
					}
					item2._setPreviousDisplayValue(lastXvalue);
					item2._setDisplayValue(lastYvalue);
				}
			}
		}

		/// <summary>
		/// The first pass collects each point's base (0 if missing) and value (0 if missing).
		/// posHash keeps the maximum per index and negHash the minimum, whatever their names
		/// suggest.
		/// </summary>
		protected override void ComputePercentages(List<ICartesianSeriesView> groups, String catFieldName, String valueFieldName)
		{
			double value = 0;
			double? pos_max = null;
			double? pos_min = null;
			BucketDictionary<double?, double?> posHash = new BucketDictionary<double?, double?>();
			BucketDictionary<double?, double?> negHash = new BucketDictionary<double?, double?>();
			foreach (ICartesianSeriesView group in groups)
			{
				List<IPointView> list = group._filterPointViews();
				foreach (IPointView item2 in list)
				{
					double? xValueIndex = item2._getXValueIndex();
					List<double> extremes = new List<double>();
					IPreviousValue item = item2._getDisplayValue();
					// Points without a display pair add no extremes.
					if (item != null)
					{
						double previousValue = 0;
						if (item.value == null)
						{
							value = 0;
						}
						else
						{
							value = item.value.Value;
						}
						if (item.previous != null)
						{
							previousValue = item.previous.Value;
						}
						ArrayExtensions.Append(extremes, new double[] { previousValue });
						ArrayExtensions.Append(extremes, new double[] { value });
					}
					foreach (double extreme in extremes)
					{
						pos_max = posHash._get(xValueIndex);
						pos_min = negHash._get(xValueIndex);
						if (pos_max == null || pos_max.Value < extreme)
						{
							posHash._set(xValueIndex, extreme);
						}
						if (pos_min == null || pos_min.Value > extreme)
						{
							negHash._set(xValueIndex, extreme);
						}
					}
				}
			}
			// For the stacked example, the extremes 0, 3, 0, -2, 3 and 7 give a maximum of 7 and a
			// minimum of -2, so the divisor is 9. The value 7 becomes 7/9 and its base 3 becomes
			// 3/9.
			foreach (ICartesianSeriesView group2 in groups)
			{
				List<IPointView> list2 = group2._filterPointViews();
				foreach (IPointView item3 in list2)
				{
					double? xValueIndex2 = item3._getXValueIndex();
					pos_max = posHash._get(xValueIndex2);
					pos_min = negHash._get(xValueIndex2);
					double divisor = ((pos_max == null) ? 0 : pos_max.Value) - ((pos_min == null) ? 0 : pos_min.Value);
					// With a zero spread the point is skipped and its values stay as they were,
					// which avoids dividing by zero.
					if (!(divisor == 0))
					{
						double val = 0;
						IPreviousValue item4 = item3._getDisplayValue();
						if (item4 != null)
						{
							if (item4.value != null)
							{
								val = item4.value.Value;
							}
							if (item4.previous != null)
							{
								double previousVal = item4.previous.Value;
								item3._setPreviousDisplayValue(previousVal / divisor);
							}
						}
						// A point with no display pair still gets a display value of 0 here, while
						// a previous value is rescaled only when present.
						item3._setDisplayValue(val / divisor);
					}
				}
			}
		}

		public override IPlotLayout buildPlotLayout(CartesianPlotView3 chart, List<IPlugin> cartesianAxisList)
		{
			// Only bar plot views get this layout; any other chart gets null.
			if (chart is BarPlotView)
			{
				return this;
			}
			return null;
		}
	}
}
