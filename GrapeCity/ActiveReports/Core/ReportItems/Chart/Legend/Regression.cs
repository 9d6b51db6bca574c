/*
 * Fits trend lines for chart legends and scores them by R². RegressionBase holds the fitted model
 * and its R² and exposes them only once the computed flag is set. Subclasses supply coefficients
 * through FitCoefficients. The polynomial variant solves the normal equations with its own matrix
 * helpers, and the linear variant uses closed-form least-squares sums. R² is the squared
 * correlation between the observed values and the model's predictions at the same x values.
 */
using System;
using System.Collections.Generic;

#nullable enable
// ReSharper disable once CheckNamespace
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract partial class RegressionBase<T> : RegressionModelBase<T> where T : Equation
	{
		protected T? Model;
		private double? _rSquare;

		private bool computed;

		/// <summary>
		/// Until computed is set, this returns default rather than a partly built model.
		/// </summary>
		public T? equation() => computed ? Model : default;

		/// <summary>
		/// Wraps the stored R² in a ConstantTrendline and returns null while nothing has been
		/// computed.
		/// </summary>
		public ConstantTrendline? rSquare() => computed ? new ConstantTrendline(_rSquare) : null;

		private double? getRsquared(List<double?> x, List<double?> y)
		{
			if (Model == null)
				return null;
			// Evaluates the model at each x, giving one prediction per x to line up with y in
			// GetRsquared.
			var predictedY = x.Map(v => Model.Evaluate(v));
			return predictedY == null ? null : GetRsquared(y, predictedY);
		}

		protected abstract List<double>? FitCoefficients(List<double?> x, List<double?> y);

		/// <summary>
		/// Squared Pearson correlation with nulls read as 0. For observed [1,2,3] and predicted
		/// [1,2,3], the numerator is 2 and both denominators are 2, so the result is 4/4 = 1. If
		/// every observed value is equal, denom1 is 0 and the double division yields NaN or
		/// infinity.
		/// </summary>
		private double? GetRsquared(List<double?> yList, List<double?> predictedY)
		{
			// The two lists are paired by index, so lists of different lengths give no score.
			if (yList.Count != predictedY.Count)
				return null;

			var observed = yList.Map(v => v ?? 0);
			var predicted = predictedY.Map(v => v ?? 0);
			double sumOfObs = observed.reduce((o1, o2) => o1 + o2, 0d) / observed.Count;
			double sumOfPre = predicted.reduce((p1, p2) => p1 + p2, 0d) / predicted.Count;
			double numerator = 0;
			double denom1 = 0;
			double denom2 = 0;
			for (var i = 0; i < observed.Count; i++)
			{
				numerator += (observed[i] - sumOfObs) * (predicted[i] - sumOfPre);
				denom1 += (observed[i] - sumOfObs) * (observed[i] - sumOfObs);
				denom2 += (predicted[i] - sumOfPre) * (predicted[i] - sumOfPre);
			}
			return (numerator * numerator) / (denom1 * denom2);
		}
	}

	internal class PolynomialRegression<T> : RegressionBase<T> where T : Equation
	{
		public PolynomialRegression(T model, List<double?> x, List<double?> y) : base(model, x, y)
		{
		}

		protected override List<double>? FitCoefficients(List<double?> x, List<double?> y)
		{
			// Forms the product of the x matrix and its transpose and inverts it. The y matrix is
			// then multiplied by the transpose times that inverse, and the first row holds the
			// coefficients. A singular product yields null.
			var xMatrix = Model!.matrixX(x);
			var coefficients = Model.matrixY(y);
			var transposed = transposeMatrix(xMatrix);
			var inverted = getInvertedMatrix(multiplyMatrix(xMatrix, transposed!)!);
			if (inverted == null)
				return null;
			return multiplyMatrix(coefficients, multiplyMatrix(transposed!, inverted)!)!.Get(0);
		}

		/// <summary>
		/// matrix multiplication
		/// </summary>
		private List<List<double>>? multiplyMatrix(List<List<double>> matrix1, List<List<double>> matrix2)
		{
			var cntRow1 = matrix1.Count;
			var cntCol1 = matrix1[0].Count;
			var cntCol2 = matrix2[0].Count;
			// The inner dimensions must agree, so the result has matrix1's row count and matrix2's
			// column count.
			if (cntCol1 != matrix2.Count)
				return null;

			var result = new List<List<double>>().initialize(cntRow1);
			for (var i = 0; i < cntRow1; i++)
			{
				result[i] = new List<double>().initialize(cntCol2);
				for (var j = 0; j < cntCol2; j++)
				{
					result[i][j] = 0;
					for (var k = 0; k < cntCol1; k++)
					{
						result[i][j] += matrix1[i][k] * matrix2[k][j];
					}
				}
			}
			return result;
		}

		/// <summary>
		/// transpose matrix
		/// </summary>
		private List<List<double>>? transposeMatrix(List<List<double>>? initialArray)
		{
			if (initialArray == null)
				return null;
			// For each column index of the first row, this collects that column's value from every
			// row.
			return initialArray.Get(0).Map((value, index) => initialArray.Map(row => row.Get(index)));
		}

		/// <summary>
		/// invert matrix
		/// </summary>
		private List<List<double>>? getInvertedMatrix(List<List<double>> matrix)
		{
			if (matrix.Count != matrix[0].Count)//square matrix
				return null;
			var d = matrix.Count;

			List<List<double>>? result = null;
			List<List<double>>? inverse = null;

			result = new List<List<double>>();
			inverse = new List<List<double>>();

			for (var i = 0; i < d; i++)
			{
				result.Append(new List<double>());

				inverse.Append(new List<double>());

				for (var j = 0; j < d; j++)
				{
					if (i == j)
						result[i].Append(1d);
					else
						result[i].Append(0d);
					inverse[i].Append(matrix[i][j]);
				}
			}

			int row, col;
			double ratio;
			////Main Loop
			for (var rc = 0; rc < d; rc++)
			{
				ratio = inverse[rc][rc];
				// A zero pivot is swapped with the first lower row that has a non-zero entry in
				// this column. The swap is applied to both matrices. If the pivot is still zero,
				// the matrix is singular.
				if (ratio == 0)
				{
					for (row = rc + 1; row < d; row++)
					{
						if (inverse[row][rc] != 0)
						{
							for (col = 0; col < d; ++col)
							{
								ratio = inverse[rc][col];
								inverse[rc][col] = inverse[row][col];
								inverse[row][col] = ratio;
								ratio = result[rc][col];
								result[rc][col] = result[row][col];
								result[row][col] = ratio;
							}
							break;
						}
					}
					ratio = inverse[rc][rc];
					if (ratio == 0)
						return null;
				}

				// Scaling the pivot row makes the pivot 1, so subtracting ratio times this row
				// clears the column in every other row.
				for (col = 0; col < d; col++)
				{
					inverse[rc][col] = inverse[rc][col] / ratio;
					result[rc][col] = result[rc][col] / ratio;
				}
				for (row = 0; row < d; row++)
				{
					{
						if (row != rc)
						{
							ratio = inverse[row][rc];
							for (col = 0; col < d; col++)
							{
								inverse[row][col] = inverse[row][col] - ratio * inverse[rc][col];
								result[row][col] = result[row][col] - ratio * result[rc][col];
							}
						}
					}
				}
			}

			return result;
		}
	}

	internal class LinearRegression2<T> : RegressionBase<T> where T : LinearRegression
	{
		public LinearRegression2(T model, List<double?> x, List<double?> y) : base(model, x, y)
		{
		}

		protected override List<double>? FitCoefficients(List<double?> x, List<double?> y)
		{
			var xValues = x.Map(v => v ?? 0);
			var yValues = y.Map(v => v ?? 0);
			int count = xValues.Count;
			double sumX = 0;
			double sumY = 0;
			double sumXX = 0;
			double sumXY = 0;
			for (var i = 0; i < count; i++)
			{
				sumX += xValues[i];
				sumY += yValues[i];
				sumXX += xValues[i] * xValues[i];
				sumXY += xValues[i] * yValues[i];
			}

			// With a fixed intercept b, only the slope is fitted: (Σxy − bΣx)/Σx². For x=[1,2],
			// y=[3,5] and b=1, this gives (13−3)/5 = 2.
			if (Model!.intercept.HasValue)
			{
				var slope = (sumXY - Model.intercept.Value * sumX) / sumXX;
				if (NumberUtil.isNaN(slope))
					return null;
				var result = new List<double>();
				result.Append(slope);
				return result;
			}

			// Gives ordinary least squares for both terms. For x=[1,2,3] and y=[2,4,6], the
			// denominator is 42−36 = 6, the intercept is 0 and the gradient is 12/6 = 2.
			var intercept = (sumXX * sumY - sumX * sumXY) / (count * sumXX - sumX * sumX);
			var gradient = (count * sumXY - sumX * sumY) / (count * sumXX - sumX * sumX);
			if (NumberUtil.isNaN(intercept) || NumberUtil.isNaN(gradient))
				return null;
			// The result lists the intercept first and then the gradient.
			return new List<double>() { intercept, gradient };
		}
	}
}
