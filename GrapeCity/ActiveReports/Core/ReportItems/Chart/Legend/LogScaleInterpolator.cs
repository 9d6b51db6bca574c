using System;
using System.Linq;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Interpolate on log scale.
	/// </summary>
	internal class LogScaleInterpolator : InterpolatorBase
	{
		private readonly ChartElement chart;

		private readonly double maxPointCount;

		private readonly double? logBase;

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="chart">Chart.</param>
		/// <param name="maxPointCount">The maximum points amount.</param>
		/// <param name="logBase">The base log.</param>
		public LogScaleInterpolator(ChartElement chart, double maxPointCount, double? logBase = default)
		{
			this.chart = chart;

			this.maxPointCount = maxPointCount;

			this.logBase = logBase.HasValue && logBase.Value > 0.0 ? logBase : null;
		}

		/// <summary>
		/// Calculate the logarithm of an number.
		/// </summary>
		/// <param name="value">The number to calculate.</param>
		/// <returns>Returns the logarithm of the value, or the value itself when no base is set.</returns>
		private double ToLog(double value)
		{
			if (logBase != null)
			{
				return System.Math.Log(value) / System.Math.Log((double)logBase);
			}
			else
			{
				return value;
			}
		}

		/// <summary>
		/// Interpolate the points between the given values.
		/// </summary>
		/// <param name="xValues">The x values of the points.</param>
		/// <param name="yValues">The y values of the points.</param>
		/// <returns>Returns the interpolated points.</returns>
		public IPointData interpolate(List<double> xValues, List<double> yValues)
		{
			var xs = logBase != null ? xValues.Where((n, index) => yValues[index] > 0).ToList() : xValues;
			var ys = logBase != null ? yValues.Where(n => n > 0).ToList() : yValues;

			if ((chart == null) || (xs.Count > maxPointCount))
			{
				return new PathData(xs, ys);
			}

			if (xs.Count == 0)
			{
				return new PathData(new List<double>(), new List<double>());
			}

			var result_x = new List<double>();
			var ex = this.maxPointCount - xs.Count;
			var index = 0;
			var result_y = new List<double>();
			var step = ToLog(xs[xs.Count - 1]) - ToLog(xs[0]);

			for (; index < xs.Count; index++)
			{
				result_x.Add(xs[index]);
				result_y.Add(ys[index]);

				if (index >= xs.Count - 1)
				{
					continue;
				}

				if (xs[index] > xs[index + 1])
				{
					return new PathData(new List<double>(), new List<double>());
				}

				if (xs[index] != xs[index + 1])
				{
					if (logBase == null || !(xs[index] <= 0))
					{
						var next_x = ToLog(xs[index + 1]) - ToLog(xs[index]);
						var stepExpanded = next_x * ex / step;
						var stepSource = next_x / stepExpanded;

						for (var i = 1.0; i < stepExpanded; i += 1.0)
						{
							var xx = i * stepSource + ToLog(xs[index]);
							if (logBase != null)
							{ xx = System.Math.Pow((double)logBase, xx); }

							result_x.Add(xx);
							result_y.Add((double)chart.Evaluate(xx));
						}
					}
				}
			}

			return new PathData(result_x, result_y);
		}
	}
}
