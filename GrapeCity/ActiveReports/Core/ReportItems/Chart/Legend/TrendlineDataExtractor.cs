/*
 * Turns a group of chart points into TrendlineData. Unfiltered points with a usable x value are
 * copied with their y value and original position, and y is read according to range or histogram
 * mode.
 */
using System.Collections.Generic;
using System.Linq;
using GrapeCity.DataVisualization.ArrayExt;
using GrapeCity.GenericExt.System;

using GrapeCity.DataVisualization.Chart;

using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class TrendlineDataExtractor
	{
		public static IChartSeriesData extract(PointGroupDescriptor group, bool isHistogram = false, bool useXPosition = false)
		{
			var result = default(IChartSeriesData);
			var points = group._pointViews();
			// A null or empty group yields null, while a group whose points are all dropped yields
			// TrendlineData with empty lists.
			if (points == null || points.Count == 0)
			{
				return null;
			}
            var xs = new List<double?>();
            var ys = new List<double?>();
            var points1 = new List<IPointView>();
            var index = new List<double>();
            for (double i = 0; i < points.Count; i += 1D)
			{
				var point = ArrayExtensions.Get(points, i);
				if (!point._isFiltered())
				{
					var ys1 = getAxisYValue(point, isHistogram, group.isLower, group.isRange);
					double? xs1 = default;
					if (useXPosition)
					{
						xs1 = point._getXPos();
					}
					else
					{
						xs1 = getAxisXValue(point);
					}
					// Points with a null or NaN x are dropped, but a null y is kept, so Ys can
					// contain nulls.
					if (xs1 != null && !NumberUtil.isNaN(xs1))
					{
						ArrayExtensions.Append(xs, new[] { xs1 });
						ArrayExtensions.Append(ys, new[] { ys1 });
						ArrayExtensions.Append(points1, new[] { point });
						ArrayExtensions.Append(index, new[] { i });
					}
				}
			}
			result = new TrendlineData(){Xs = xs, Ys = ys, points = points1, index = index};
			return result;
		}
		
		/// <summary>
		/// For range series, a true isChange picks the previous value instead of the current one;
		/// extract passes group.isLower here. Range takes precedence over histogram.
		/// </summary>
		public static double? getAxisYValue(IPointView point, bool isHistogram, bool isChange, bool isRange=false)
		{
			var displayValue = point._getDisplayValue();
            if (displayValue != null)
            {
                if (isRange)
                {
                    if (isChange)
                    {
                        return displayValue.previous;
                    }
                    else
                    {
                        return displayValue.value;
                    }
                }
                else if (isHistogram)
                {
                    var previous = displayValue.previous;
                    if (previous != null)
                    {
                        // Histogram bars use the difference, with a null value counted as 0, so
                        // value 10 and previous 4 give 6. Without a previous value, the plain
                        // value is returned.
                        return (displayValue.value ?? 0) - previous;
                    }
                }
                return displayValue.value;
            }
            return null;
		}
		
		public static double? getAxisXValue(IPointView point)
		{
			return point._getCartesianSeriesView()._getCartesianGroupView()._getXScaleValue(point);
		}
		public TrendlineDataExtractor()
		{
		}
	}
}
