/*
 * Computes the combined x and y extent of every series the trendline owner reports, optionally
 * limited to a window given by the four bounds. Each series is scanned point by point to find its
 * own extent, which is then merged into one AxisBounds result. The owner is fixed at construction
 * and queried on every call.
 */
using System;
using System.Linq;
using GrapeCity.DataVisualization.ArrayExt;
using GrapeCity.GenericExt.System;
using GrapeCity.GenericExt.System.Collections.Generic;
using GrapeCity.DataVisualization.TypeScript;
using GrapeCity.GenericExt.System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Themes;
using GrapeCity.DataVisualization.Common;
using GrapeCity.DataVisualization.DataProcessing;
using GrapeCity.DataVisualization.Filter;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Themes;
using GrapeCity.DataVisualization.VisualElementChartAdapter;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class OverlayRangeCalculator4 : IRangeCalculator
	{
		private readonly ITrendlineOwner owner;
		
		public IRange2D getOverlayRange(double? minX = default(double? ), double? maxX = default(double? ), double? minY = default(double? ), double? maxY = default(double? ))
		{
			var result = new AxisBounds();
			var flag = true;
			var arrayExt = ArrayExtensions.asArray<ISeriesRenderable>(owner._itemViews());
			for (var i = 0; i < arrayExt.Count; i += 1)
			{
				var series = ArrayExtensions.Get(arrayExt, i);
				var arrayExt2 = series.GetXValues();
				var arrayExt3 = series.GetYValues();
				// Series with missing or empty x or y values add nothing. Mismatched lengths
				// throw, because x and y are paired by position.
				if (arrayExt2 != null && arrayExt3 != null && arrayExt2.Count != 0 && arrayExt3.Count != 0)
				{
					if (arrayExt2.Count != arrayExt3.Count)
					{
						throw new ChartException2(ErrorCode._assertFailed, new object[] { arrayExt2.Count,
							arrayExt3.Count });
					}
					double? minx = default(double? ), maxx = default(double? ), miny = default(double? ), maxy = default(double? );
					for (var j = 0; j < arrayExt2.Count; j += 1)
					{
						var x = ((double)arrayExt2[j]);
						var y = ((double)arrayExt3[j]);
						// A null bound means no limit on that side, and a point outside any given
						// bound is skipped.
						if (minX != null && x < minX.Value)
						{
							continue;
						}
						if (maxX != null && x > maxX.Value)
						{
							continue;
						}
						if (minY != null && y < minY.Value)
						{
							continue;
						}
						if (maxY != null && y > maxY.Value)
						{
							continue;
						}
						// Despite the names, minx collects the largest x and maxx the smallest,
						// and likewise for miny and maxy; the assignments below swap them back.
						// For example, x values 1, 5 and 3 give minx 5 and maxx 1, so result.maxX
						// is 5 and result.minX is 1.
						minx = (minx != null) ? Math.Max(minx.Value, x) : x;
						maxx = (maxx != null) ? Math.Min(maxx.Value, x) : x;
						miny = (miny != null) ? Math.Max(miny.Value, y) : y;
						maxy = (maxy != null) ? Math.Min(maxy.Value, y) : y;
					}
					if (minx != null && maxx != null && miny != null && maxy != null)
					{
						// The first series with any point in range seeds the bounds, and later
						// series only widen them. If no series qualifies, the new AxisBounds is
						// returned untouched.
						if (flag)
						{
							result.maxX = minx;
							result.minX = maxx;
							result.maxY = miny;
							result.minY = maxy;
							flag = false;
						}
						else
						{
							result.maxX = Math.Max(result.maxX.Value, minx.Value);
							result.minX = Math.Min(result.minX.Value, maxx.Value);
							result.maxY = Math.Max(result.maxY.Value, miny.Value);
							result.minY = Math.Min(result.minY.Value, maxy.Value);
						}
					}
				}
			}
			return result;
		}
		
		public OverlayRangeCalculator4(ITrendlineOwner itemView)
		{
			this.owner = itemView;
		}
	}
}
