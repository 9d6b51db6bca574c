using System;
using System.Collections.Generic;
using static System.Math;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Interpolate points for drawing.
	/// </summary>
	internal class AxisInterpolator : InterpolatorBase
	{
		private readonly ChartElement chart;

		private readonly CartesianGroupView plotView;

		private readonly double density;

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="chart">Chart.</param>
		/// <param name="plotView">CartesianPlotView.</param>
		/// <param name="density">Point density; used only when greater than 1.</param>
		public AxisInterpolator(ChartElement chart, CartesianGroupView plotView, double? density = default)
		{
			this.chart = chart;

			this.plotView = plotView;

			this.density = density.HasValue && density.Value > 1.0 ? density.Value : EmbeddedArrays.GetDouble(53);
		}

		/// <summary>
		/// Interpolate the points between the given values.
		/// </summary>
		/// <param name="xValues">The x values of the points.</param>
		/// <param name="yValues">The y values of the points.</param>
		/// <returns>Returns the interpolated points.</returns>
		public IPointData interpolate(List<double> xValues, List<double> yValues)
		{
			if (plotView == null || chart == null)
			{
				return new PathData(xValues, yValues);
			}

			var view = plotView;
			var result_x = new List<double>();
			var result_y = new List<double>();
			double step;
			var axis = view._xAxisView();
			var max = axis._scaleModel._maximum.HasValue ? (double)axis._scaleModel._maximum.Value : 0.0;
			var min = axis._scaleModel._minimum.HasValue ? (double)axis._scaleModel._minimum.Value : 0.0;
			var range = max - min;
			var isLog = axis._scaleModel._scale is ILogarithmicScaleValue;
			var logBaseOption = axis._getDefinition()._option.logBase;
			var logBase = logBaseOption.HasValue ? (double)logBaseOption.Value : EmbeddedArrays.GetDouble(29);
			if (isLog)
			{
				range = LogBase(logBase, max) - LogBase(logBase, min);
			}

			var mode = view._getCartesianPlotView()._getAxisMode();
			if (mode == AxisMode.Radial || mode == AxisMode.Polygonal)
			{
				step = GetRadialStep(view, range).Value;
			}
			else
			{
				step = GetAxisStep(axis, range);
			}

			double count = xValues.Count;
			for (var index = 0; index < count; index++)
			{
				result_x.Add(xValues[index]);
				result_y.Add(yValues[index]);

				if (!(index < count - 1))
				{
					continue;
				}

				if (xValues[index] > xValues[index + 1])
				{
					return new PathData(new List<double>(), new List<double>());
				}

				if (xValues[index] != xValues[index + 1])
				{
					var stepSize = step;
					if (axis is IRadialAxisView && !view._getSwapAxes())
					{
						stepSize = RadialStep(step, index / count);
					}

					if (isLog)
					{
						if (xValues[index] <= 0.0)
						{
							continue;
						}

						var end = LogBase(logBase, xValues[index + 1]);
						var start = LogBase(logBase, xValues[index]);
						for (var value = stepSize + start; value < end; value += stepSize)
						{
							var xx = Pow(logBase, value);
							result_x.Add(xx);
							result_y.Add((double)chart.Evaluate(xx));
						}

						continue;
					}

					var x = xValues[index] + stepSize;
					while (x < xValues[index + 1])
					{
						result_x.Add(x);
						result_y.Add((double)chart.Evaluate(x));
						x += stepSize;
					}
				}
			}

			return new PathData(result_x, result_y);
		}

		#region private
		/// <summary>
		/// Calculate the logarithm of an number.
		/// </summary>
		/// <param name="baseValue">The logarithm to base value.</param>
		/// <param name="number">The number to calculate.</param>
		/// <returns>Returns the result value after calculate logarithm of a value.</returns>
		private double LogBase(double baseValue, double number)
			=> System.Math.Log(number) / System.Math.Log(baseValue);

		private double RadialStep(double step, double ratio)
			=> step * 0.04 / 16.0 * ratio + step * 0.06;

		private double? GetRadialStep(CartesianGroupView view, double range)
		{
			if (view._getSwapAxes())
			{
				var x = view._verticalAxisView() as IRadialAxisView;
				var y = GetValuesPerPixel(x, range);
				var z = 180.0 / y;
				return z;
			}
			else if (density > 1.0)
			{
				return range / density;
			}

			return null;
		}

		private double GetAxisStep(IAxisView axis, double range)
		{
			var c = GetValuesPerPixel(axis, range);
			double d = 180.0 / c;
			if ((density > 1) && (range / d > density))
			{
				d = range / density;
			}

			return d;
		}

		/// <summary>
		/// Amount of points per pixel of the scale.
		/// </summary>
		/// <param name="axis">The scale.</param>
		/// <param name="space">The pixel amount.</param>
		/// <returns>Returns the calculated data value amount.</returns>
		private double GetValuesPerPixel(IAxisView axis, double space)
		{
			if (axis is RadialAxisView2)
			{
				var c = axis as RadialAxisView2;
				var radius = c._radius;
				if (radius < 0.0)
				{
					radius = 1.0;
				}

				var d = Abs(c._sweep) * radius / space;
				return d;
			}
			else if (axis is ILabelAxisView)
			{
				return Abs(axis._scaleModel._getRange()[1] - axis._scaleModel._getRange()[0]) / space;
			}
			else
			{
				return EmbeddedArrays.GetDouble(29);
			}
		}
		#endregion
	}
}
