using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PowerTrendline2 : Equation, ChartElement
	{
		private List<double> _coefficients;

		public string TypeName() => "power";

		/**
		 * Generate the "Y" part for linear regression.
		 * Returns the "Y" part in the trend expression, should be `[[...log(y)]]`.
		 * @param { x[] } ys A dependent variable. `ys` should be the same length as the longest data series. It will be added to the right of the returned Y-Matrix.
		 * @returns { Array<Array<number>> } `[[...log(y)]]`
		 */
		public List<List<double>> matrixY(List<double?> ys)
		{
			var Y = new List<List<double>>();

			var logY = ys.Select(y => MathHelper.log(y)).ToList();
			ArrayExtensions.Append(Y, logY);

			return Y;
		}

		/**
		 * Generate the "Xn" part for linear regression.
		 * Calculates the "Xn" part in the trend expression.
		 * Physically it's the transposed matrix of Xn: Xn[X][order] = [[1,1,1...], [...log(x)[]...]]
		 * @param { x[] } xs A dependent variable. `xs` should be the same length as the longest data series. It will be added to the right of the returned X-Matrix.
		 * @returns { Array<Array<number>> } A 2-X-N matrix.
		 */
		public List<List<double>> matrixX(List<double?> xs)
		{
			var X = new List<List<double>>();

			ArrayExtensions.Append(X, Enumerable.Repeat(1.0, xs.Count).ToList());
			ArrayExtensions.Append(X, xs.Select(x => MathHelper.log(x)).ToList());

			return X;
		}

		/**
		 * Determines a new set of coefficients for the trend.
		 * @param { Coefficients } coef The coefficients to use for the trend expression.
		 * - The first element is replaced by its exponential before the coefficients are copied.
		 * - Nothing is set when fewer than two elements are given, when an element is NaN or when the first coefficient becomes 0.
		 * @returns { boolean } `true` if a new set of coefficients is set. `false` if not.
		 */
		public bool setCoefficients(List<double> coef)
		{
			if (coef == null)
			{
				return false;
			}

			if (coef.Count < 2)
			{
				return false;
			}

			coef = new List<double> { MathHelper.exp(coef[0]), coef[1] };

			if (NumberUtil.isNaN(coef[0]) || NumberUtil.isNaN(coef[1]))
			{
				return false;
			}

			if (coef[0] == 0)
			{
				return false;
			}

			_coefficients = ArrayExtensions.slice(coef);
			return true;
		}

		public double? Evaluate(double? x)
		{
			if (NumberUtil.TypeOf(x) != "number" || NumberUtil.isNaN(x) || x <= 0 || _coefficients.Count != 2)
			{
				return null;
			}

			return _coefficients[0] * MathHelper.pow(x, _coefficients[1]);
		}

		public FormulaTerm expression()
		{
			FormulaTerm ast = FormulaTerm.CreateFunctionX();
			ast.append(FormulaTerm.CreateEquals()).append(FormulaTerm._multiplyNum(_coefficients[0], EmbeddedArrays.GetDouble(26), true)).AddLeading(FormulaTerm.Variable("x").raise(FormulaTerm._multiplyNum(_coefficients[1], EmbeddedArrays.GetDouble(26), true)));
			return ast;
		}
	}

	internal class ConstantTrendline
	{
		private double? _y;

		public ConstantTrendline(double? value)
		{
			_y = value;
		}

		public double? value()
		{
			return _y;
		}

		public FormulaTerm expression()
		{
			if (_y is not null)
			{
				FormulaTerm ast = FormulaTerm.Variable("x").raise(FormulaTerm._multiplyNum(EmbeddedArrays.GetDouble(24), 0, true));
				ast.append(FormulaTerm.CreateEquals()).append(FormulaTerm._multiplyNum((double)_y, EmbeddedArrays.GetDouble(32), false));
				return ast;
			}
			return null;
		}
	}
}
