using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PolynomialTrendline2 : Equation, ChartElement
	{
		private List<double> _coefficients = new List<double>();
		private double? _order;
		private double? _intercept;

		public double? order
		{
			get => _order;
			set
			{
				if (NumberUtil.TypeOf(value) == ResourceStrings.LookupString("", 59480) && value > 0)
					_order = value;
			}
		} //number must > 0

		public double? intercept
		{
			get => _intercept;
			set
			{
				if (NumberUtil.TypeOf(value) == ResourceStrings.LookupString("", 62442))
					_intercept = value;
			}
		}

		public PolynomialTrendline2(double? order = null, double? intercept = null)
		{
			this.order = order;
			this.intercept = intercept;
		}

		public string TypeName()
			=> "polynomial";

		public double? Evaluate(double? x)
		{
			if (NumberUtil.TypeOf(x) != "number" || NumberUtil.isNaN(x) || _coefficients.Count == 0)
			{
				return null;
			}

			double value = _coefficients[0]; // a

			for (int i = 1; i < _coefficients.Count; i++)
			{
				value += _coefficients[i] * MathHelper.pow(x, i);
			}
			return value;
		}

		/**
		* Determines a new set of coefficients for the polynomial trend.
		* @param { Coefficients } coef The coefficients to use for the polynomial trend expression.
		* - When [intercept] is set, it is inserted in front of [coef] before the coefficients are copied.
		* @returns { boolean } `true` if a new set of coefficients is set. `false` if not.
		*/
		public bool setCoefficients(List<double> coef)
		{
			if (coef == null)
			{
				return false;
			}

			if (intercept is not null)
			{
				ArrayExtensions.unshift(coef, intercept.Value);
			}

			if (coef.Count > 0)
			{
				_coefficients = ArrayExtensions.slice(coef);
				return true;
			}

			return false;
		}

		/**
		 * Calculates the "Xn" part in the polynomial trend expression.
		 * Phisically it's the transposed matrix of Xn: Xn[X][order].
		 * @param { x[] } xs A dependent variable. xs should be the same length as the longest data series. It will be added to the right of the returned X-Matrix. Missing x count as 0.
		 * @returns { Array<Array<number>> } An N-X-M matrix.
		 */
		public List<List<double>> matrixX(List<double?> xs)
		{
			var X = new List<List<double>>();
			double? o = order;
			double? interceptValue = intercept;
			o = MathHelper.min(xs.Count - 1, o);

			//correct some param
			if (o is null || o < 1)
			{
				o = 1;
			}

			if (interceptValue is null)
			{
				ArrayExtensions.Append(X, Enumerable.Repeat(1.0, xs.Count).ToList());
			}

			ArrayExtensions.Append(X, xs.Select(k => k ?? 0).ToList());

			//fill in other order
			for (int i = 2; i <= o; i++)
			{
				var line = new List<double>();
				foreach (double? x in xs)
				{
					ArrayExtensions.Append(line, MathHelper.pow(x, i));
				}

				ArrayExtensions.Append(X, line);
			}
			return X;
		}

		/**
		* Returns the "Y" part in the polynomial trend expression, should be `[Y][number]`.
		* @param { number[] } ys A dependent variable. ys should be the same length as the longest data series. It will be added to the right of the returned Y-Matrix.
		* A missing `y` value counts as 0; a set intercept is subtracted from every value.
		* @returns { Array<Array<number>> } `[[...y]]`
		*/
		public List<List<double>> matrixY(List<double?> ys)
		{
			var Y = new List<List<double>>();
			//YnIntercept making Y[1][ys.length]
			if (intercept is null)
			{
				ArrayExtensions.Append(Y, ys.Select(y => y ?? 0).ToList());
			}
			else
			{
				ArrayExtensions.Append(Y, ys.Select(YnNoLast).ToList());
			}

			return Y;
		}

		private double YnNoLast(double? y) => (y ?? 0) - (double)intercept;

		/**
		 * Multiplies all x values in the polynomial trend expression by an argument that increases exponentially.
		 * Equal Xn * |decimail^order|.
		 * @param { number } scaler An argument number to calculate the increment. Given x value (even when 0) is not changed.
		 */
		public void scaleX(double scaler)
		{
			var len = _coefficients.Count;
			for (int i = 0; i < len; i++)
			{
				_coefficients[i] *= (double)MathHelper.pow(scaler, i);
			}
		}

		/**
		 * "Moves" x-axis in the polynomial trend expression.
		 * @param { number } shift The shift of x coodinate.
		 */
		public void translateX(double shift)
		{
			int maxOrder = _coefficients.Count;
			for (int n = 1; n < maxOrder; ++n)
			{
				for (int r = 0; r < n; ++r)
				{
					_coefficients[r] += __C(n, r) * MathHelper.pow(shift, n - r) * _coefficients[n];
				}
			}
		}

		/**
		 * Multiplies the trend expression by the argument. Equal R*Y.
		 * It does not change the value of intercept.
		 * @param { number } scaler Y is multiplied by this value.
		 */
		public void scaleY(double scaler)
		{
			var len = _coefficients.Count;
			for (int i = 0; i < len; i++)
			{
				_coefficients[i] *= scaler;
			}
		}

		/**
		 * "Moves" y-axis in the trend expression. It does not change the value of intercept.
		 * @param { number } shift The value that changes y.
		 */
		public void translateY(double shift)
			=> _coefficients[0] += shift;

		private static double __C(double n, double r)
			=> (__T(n) / (__T(r) * __T(n - r)));

		//计算阶乘
		private static double __T(double x, double sum = 1) //x>=1
		{
			if (x <= 1)
			{
				return sum;
			}
			else
			{
				sum *= x;
				return __T(x - 1, sum);
			}
		}

		public PolynomialTrendline2 clone()
		{
			var newExpression = new PolynomialTrendline2(order, intercept);
			newExpression.setCoefficients(_coefficients); // keep same coefficients
			return newExpression;
		}

		public FormulaTerm expression()
		{
			FormulaTerm ast = FormulaTerm.CreateFunctionX();
			FormulaTerm term = ast.append(FormulaTerm.CreateEquals());
			var maxOrder = _coefficients.Count;
			if (maxOrder > 1)
			{
				term = term
					.append(FormulaTerm._multiplyNum(_coefficients[maxOrder - 1], MathHelper.hux(maxOrder, EmbeddedArrays.GetInt(19)), true))
					.AddLeading(FormulaTerm.Variable("x"))
					.raise(FormulaTerm._multiplyNum(maxOrder - 1, 0, true));
			}
			for (int i = maxOrder - 2; i > 0; --i)
			{
				term = term
					.append(FormulaTerm._addNum(_coefficients[i], MathHelper.hux(i + 1, EmbeddedArrays.GetInt(19)), true))
					.AddLeading(FormulaTerm.Variable("x").raise(FormulaTerm._multiplyNum(i, 0, true)));
			}
			if (_coefficients[0] != 0)
			{
				term.append(FormulaTerm._addNum(_coefficients[0], 1, false));
			}

			return ast;
		}
	}
}
