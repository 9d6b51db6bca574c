/*
 * Three curve-fitting equations (Fourier series, straight line and logarithm) share one Equation
 * contract. Each one stores fitted coefficients through setCoefficients, computes y for a given x
 * in Evaluate, and builds a displayable FormulaTerm chain in expression. matrixX and matrixY
 * supply the basis rows and target row that a fitter solves against, and the coefficients are
 * stored in the same order as those rows. setCoefficients must succeed before Evaluate or
 * expression is called, because the coefficients field is null until then.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class FourierRegression: Equation, ChartElement
	{
		/// <summary>
		/// Index 0 holds the constant term, and each later pair holds a cosine coefficient at odd
		/// index i and a sine coefficient at i + 1, as read by Evaluate and expression.
		/// </summary>
		private List<double> coefficients;
		private double? orderValue;
		private double? periodValue;
		private double frequency;

		public double? order
		{
			get
			{
				return orderValue;
			}
			set
			{
				// The value is stored only when it passes the type check and exceeds the
				// threshold; any other value is ignored and the previous value stays, so a null
				// passed to the constructor leaves the order unset.
				if (NumberUtil.TypeOf(value) == ResourceStrings.LookupString("", 62163) && value > EmbeddedArrays.GetDouble(0))
				{
					orderValue = value;
				}
			}
		}

		public double? period
		{
			get
			{
				// When no period has been accepted, a computed default is returned instead of
				// null, so the period.Value reads in the constructor and in matrixX cannot fail on
				// a missing value.
				if (!periodValue.HasValue)
				{
					return new double?(HashHelper.TwoPi * EmbeddedArrays.GetDouble(24));
				}
				return periodValue;
			}
			set
			{
				if (value.HasValue && value > EmbeddedArrays.GetDouble(0))
				{
					periodValue = value;
				}
			}
		}

		public FourierRegression(double? order = default(double?), double? period = default(double?))
		{
			this.order = order;
			this.period = period;
			// frequency is computed once, here, from the period at construction. Evaluate and
			// expression use this stored value, while matrixX reads period again each time it
			// runs.
			frequency = EmbeddedArrays.GetDouble(24) * HashHelper.TwoPi / this.period.Value;
		}

		public string TypeName()
		{
			return "fourier";
		}

		public double? Evaluate(double? x)
		{
			// Input that fails the type check, or is NaN, yields null rather than a point.
			if (NumberUtil.TypeOf(x) != ResourceStrings.LookupString("", 60608) || NumberUtil.isNaN(x))
			{
				return null;
			}
			// The constant term is the starting value, and each loop pass adds one cosine term and
			// one sine term for the harmonic derived from i.
			double num = ArrayExtensions.Get<double>(coefficients, 0);
			for (int i = 1; i < coefficients.Count; i += EmbeddedArrays.GetInt(2))
			{
				// The harmonic multiplier grows with i, so later coefficient pairs belong to
				// higher harmonics.
				double harmonic = (i - 1) / EmbeddedArrays.GetDouble(24) + EmbeddedArrays.GetDouble(1);
				double? angle = frequency * harmonic * x;
				num = num + (ArrayExtensions.Get<double>(coefficients, i) * MathHelper.cos(angle) + ArrayExtensions.Get<double>(coefficients, i + 1) * MathHelper.sin(angle));
			}
			return new double?(num);
		}

		public bool setCoefficients(List<double> c)
		{
			// A list needs at least two entries, and frequency must not be NaN, before it is
			// accepted.
			if (c != null && c.Count > 1 && !NumberUtil.isNaN(frequency))
			{
				coefficients = ArrayExtensions.slice<double>(c);
				return true;
			}
			return false;
		}

		public List<List<double>> matrixX(List<double?> x)
		{
			List<List<double>> list = new List<List<double>>();
			double? num = order;
			// A missing order, or one below 1, is treated as a single harmonic.
			if (!num.HasValue || num < 1.0)
			{
				num = new double?(1.0);
			}
			// The first row has one constant entry per x value and matches the constant
			// coefficient at index 0.
			ArrayExtensions.Append(list, ArrayExtensions.Map<double, double?>(x, (double? _) => EmbeddedArrays.GetDouble(1)));
			double step = HashHelper.TwoPi * EmbeddedArrays.GetDouble(24) / period.Value;
			double num3 = EmbeddedArrays.GetDouble(1);
			// Each harmonic from 1 up to the order appends a cosine row and then a sine row, the
			// same order that Evaluate reads coefficient pairs in. A null x is replaced by the
			// fallback value.
			while (num3 <= num)
			{
				List<double> list4 = new List<double>();
				List<double> list5 = new List<double>();
				foreach (double? item in x)
				{
					double item2 = item.HasValue ? item.Value : EmbeddedArrays.GetDouble(0);
					ArrayExtensions.Append(list4, MathHelper.cos(step * num3 * item2));
					ArrayExtensions.Append(list5, MathHelper.sin(new double?(step * num3 * item2)));
				}
				ArrayExtensions.Append(list, list4);
				ArrayExtensions.Append(list, list5);
				num3 += EmbeddedArrays.GetDouble(1);
			}
			return list;
		}

		public List<List<double>> matrixY(List<double?> x)
		{
			List<List<double>> list = new List<List<double>>();
			// Targets form a single row, with null values replaced by the same fallback used for
			// x.
			ArrayExtensions.Append(list, ArrayExtensions.Map<double, double?>(x, (double? v) => v.HasValue ? v.Value : EmbeddedArrays.GetDouble(0)));
			return list;
		}

		public FormulaTerm expression()
		{
			FormulaTerm formula = FormulaTerm.CreateFunctionX();
			FormulaTerm current = formula.append(FormulaTerm.CreateEquals());
			// The first harmonic starts the chain with _multiplyNum and later ones join with
			// _addNum. After each coefficient, a cos or sin term of a scaled x is attached, and
			// num2 is the second argument to every numeric term of that harmonic.
			for (int i = 1; i < coefficients.Count; i += EmbeddedArrays.GetInt(2))
			{
				double harmonic = (i - 1) / EmbeddedArrays.GetDouble(24) + EmbeddedArrays.GetDouble(1);
				double num = harmonic * frequency;
				double num2 = MathHelper.huy(harmonic + EmbeddedArrays.GetDouble(1), EmbeddedArrays.GetDouble(32));
				if (i == 1)
				{
					current = current.append(FormulaTerm._multiplyNum(ArrayExtensions.Get<double>(coefficients, i), num2, true));
				}
				else
				{
					current = current.append(FormulaTerm._addNum(ArrayExtensions.Get<double>(coefficients, i), num2, true));
				}
				current = current.AddLeading(FormulaTerm.CreateCos()).AddLeading(FormulaTerm._multiplyNum(num, num2, true)).AddLeading(FormulaTerm.Variable("x"))
					.append(FormulaTerm._addNum(ArrayExtensions.Get<double>(coefficients, i + 1), num2, true)).AddLeading(FormulaTerm.CreateSin()).AddLeading(FormulaTerm._multiplyNum(num, num2, true))
					.AddLeading(FormulaTerm.Variable("x"));
			}
			// The constant term is appended after all harmonics, with its last argument false,
			// unlike the harmonic terms.
			current.append(FormulaTerm._addNum(ArrayExtensions.Get<double>(coefficients, 0), EmbeddedArrays.GetDouble(1), false));
			return formula;
		}
	}
	internal class LinearRegression: Equation, ChartElement
	{
		private List<double> coefficients;
		private double? interceptValue;

		public double? intercept
		{
			get
			{
				return interceptValue;
			}
			set
			{
				if (NumberUtil.TypeOf(value) == ResourceStrings.LookupString("", 61385))
				{
					interceptValue = value;
				}
			}
		}

		public LinearRegression(double? intercept = default(double?))
		{
			this.intercept = intercept;
		}

		public string TypeName()
		{
			return "linear";
		}

		public double? Evaluate(double? x)
		{
			if (NumberUtil.TypeOf(x) != ResourceStrings.LookupString("", 57958) || NumberUtil.isNaN(x))
			{
				return null;
			}
			double num = ArrayExtensions.Get<double>(coefficients, 0);
			double slope = ArrayExtensions.Get<double>(coefficients, 1);
			// A null product means there is no point to return, so null is returned instead of the
			// intercept alone.
			double? num2 = x * slope;
			if (!num2.HasValue)
			{
				return null;
			}
			return new double?(num + num2.Value);
		}

		public bool setCoefficients(List<double> coeffs)
		{
			if (coeffs != null)
			{
				// With a fixed intercept, the incoming list is read as holding only the slope at
				// index 0, giving [intercept, slope]. Otherwise its first two entries are taken as
				// [intercept, slope]. Any extra entries are dropped either way.
				if (intercept.HasValue)
				{
					coeffs = new List<double>
					{
						intercept.Value,
						ArrayExtensions.Get<double>(coeffs, 0)
					};
				}
				else
				{
					coeffs = new List<double>
					{
						ArrayExtensions.Get<double>(coeffs, 0),
						ArrayExtensions.Get<double>(coeffs, 1)
					};
				}
				// Both the intercept and the slope must be non-NaN before anything is stored.
				if (!NumberUtil.isNaN(ArrayExtensions.Get<double>(coeffs, 0)) && !NumberUtil.isNaN(ArrayExtensions.Get<double>(coeffs, 1)))
				{
					coefficients = ArrayExtensions.slice<double>(coeffs);
					return true;
				}
			}
			return false;
		}

		public List<List<double>> matrixX(List<double?> x)
		{
			// This equation supplies no basis or target rows, so callers must handle null from
			// both matrix methods.
			return null;
		}

		public List<List<double>> matrixY(List<double?> y)
		{
			return null;
		}

		public FormulaTerm expression()
		{
			FormulaTerm formula = FormulaTerm.CreateFunctionX();
			FormulaTerm current = formula.append(FormulaTerm.CreateEquals()).append(FormulaTerm._multiplyNum(ArrayExtensions.Get<double>(coefficients, 1), EmbeddedArrays.GetDouble(24), true)).AddLeading(FormulaTerm.Variable("x"));
			// The constant is appended only when it differs from the comparison value, so the
			// slope term can stand alone.
			if (ArrayExtensions.Get<double>(coefficients, 0) != EmbeddedArrays.GetDouble(0))
			{
				current.append(FormulaTerm._addNum(ArrayExtensions.Get<double>(coefficients, 0), EmbeddedArrays.GetDouble(1), false));
			}
			return formula;
		}
	}
	internal class LogarithmicRegression: Equation, ChartElement
	{
		private List<double> coefficients;

		public string TypeName()
		{
			return "logarithmic";
		}

		public double? Evaluate(double? x)
		{
			if (NumberUtil.TypeOf(x) != ResourceStrings.LookupString("", 61957) || NumberUtil.isNaN(x))
			{
				return null;
			}
			// Zero and negative x give null, because the logarithm is taken only for positive
			// input.
			if (x <= EmbeddedArrays.GetDouble(0))
			{
				return null;
			}
			return new double?(ArrayExtensions.Get<double>(coefficients, 0) + ArrayExtensions.Get<double>(coefficients, 1) * MathHelper.log(x));
		}

		public bool setCoefficients(List<double> coeffs)
		{
			// Only the first two entries are checked for NaN, but the whole list is passed to
			// slice.
			if (coeffs != null && !NumberUtil.isNaN(ArrayExtensions.Get<double>(coeffs, 0)))
			{
				if (!NumberUtil.isNaN(ArrayExtensions.Get<double>(coeffs, 1)))
				{
					coefficients = ArrayExtensions.slice<double>(coeffs);
					return true;
				}
			}
			return false;
		}

		public List<List<double>> matrixX(List<double?> x)
		{
			List<List<double>> list = new List<List<double>>();
			// The two rows are constants and log(x), matching coefficients[0] and coefficients[1]
			// in Evaluate.
			ArrayExtensions.Append(list, ArrayExtensions.Map<double, double?>(x, (double? _) => EmbeddedArrays.GetDouble(1)));
			ArrayExtensions.Append(list, ArrayExtensions.Map<double, double?>(x, (double? v) => MathHelper.log(v)));
			return list;
		}

		public List<List<double>> matrixY(List<double?> x)
		{
			List<List<double>> list = new List<List<double>>();
			ArrayExtensions.Append(list, ArrayExtensions.Map<double, double?>(x, (double? v) => v.HasValue ? v.Value : EmbeddedArrays.GetDouble(0)));
			return list;
		}

		public FormulaTerm expression()
		{
			FormulaTerm formula = FormulaTerm.CreateFunctionX();
			// The slope term with the variable comes first, and the constant is always appended
			// after it, with false as its last argument.
			formula.append(FormulaTerm.CreateEquals()).append(FormulaTerm._multiplyNum(ArrayExtensions.Get<double>(coefficients, 1), EmbeddedArrays.GetDouble(26), true)).AddLeading(FormulaTerm.Variable("x"))
				.append(FormulaTerm._addNum(ArrayExtensions.Get<double>(coefficients, 0), EmbeddedArrays.GetDouble(26), false));
			return formula;
		}
	}
}
