/*
 * Fits and evaluates an exponential trend y = a·e^(b·x) by making it linear in ln y. matrixX and
 * matrixY build the input rows and log-transformed targets for that fit, setCoefficients turns the
 * fitted pair back into a and b, and Evaluate and expression then use them. When a fixed intercept
 * is set, only the rate b is fitted, against ln y − ln(intercept).
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class ExponentialRegression : Equation, ChartElement {

        List<double> coefficients;
        private double? interceptValue;
        public double? intercept { get { return interceptValue; }
            set {
                if (NumberUtil.TypeOf(value) == "")
                    interceptValue = value; } }
        public ExponentialRegression(double? intercept = null) {
          this.intercept = intercept; }
        public string TypeName()    { return ""; }
        public double? Evaluate(double? x)
        {
            if (NumberUtil.TypeOf(x) != "" || NumberUtil.isNaN(x)) return null;
            // Without both a scale factor and a rate the curve is undefined, so null is returned.
            if (coefficients.Count < 2) return null;
            double scaleFactor = coefficients[0], rate = coefficients[1];
            // Example: a = 2, b = 0.5, x = 2 gives 2·e^1 ≈ 5.44.
            return scaleFactor * MathHelper.exp(rate * x);
        }
        public bool setCoefficients(List<double> values) {
            if (values != null) {
                if (intercept != null)
                {
                    // With a fixed intercept the fit has a single unknown, so values[0] is the
                    // rate and the stored pair becomes [intercept, rate].
                    values = new List<double>() { (double)intercept, values[0] };
                }
                else
                {
                    // Otherwise values[0] is the fitted ln a and is exponentiated, e.g. 0.693
                    // becomes a ≈ 2; values[1] is the rate.
                    values = new List<double>() { System.Math.Exp((double)values[0]), values[1] };
                }

                // Coefficients are stored only when both are numbers; a NaN result returns false
                // and leaves the earlier coefficients in place.
                if (NumberUtil.isNaN(values[0]) == false && NumberUtil.isNaN(values[1]) == false) {
                    coefficients = ArrayExtensions.slice(values);
                    return true; }
            }
            return false; }
        public List<List<double>> matrixX(List<double?> xs) {
            List<List<double>> rows = new List<List<double>>();
            // The column of ones lets the fit estimate ln a; it is left out when the intercept is
            // fixed.
            if (intercept == null)
            {
                ArrayExtensions.Append(rows, new List<double>[] { ArrayExtensions.Map(xs, (double? x) => 1.0) });
            }
            // Null x values are entered as 0.
            ArrayExtensions.Append(rows, new List<double>[] { ArrayExtensions.Map(xs, (double? x) => x ?? 0) });
            return rows; }
        public List<List<double>> matrixY(List<double?> ys) {
            List<List<double>> rows = new List<List<double>>();
            List<double> logs = ArrayExtensions.Map(ys, (double? y) => MathHelper.log(y));
            if (intercept != null)
            {
                // Since ln y = ln c + b·x, subtracting ln c leaves b·x as the only term to fit.
                var log = MathHelper.log(intercept);
                ArrayExtensions.Append(rows, new List<double>[] { ArrayExtensions.Map(logs, (double y) => y - log) });
            }
            else
            {
                ArrayExtensions.Append(rows, new List<double>[] { logs });
            }
            return rows; }
        public FormulaTerm expression() {
            FormulaTerm formula = FormulaTerm.CreateFunctionX();
            // Because append returns the term it appends, each call descends: the equals term
            // hangs off f(x), the coefficient (3 digits) hangs off the equals term, and the
            // variable and the raised exponent (rate to 8 digits with its own variable) attach to
            // the coefficient term.
            formula.append(FormulaTerm.CreateEquals()).
                append(FormulaTerm._multiplyNum(coefficients[0], 3, true)).
                AddLeading(FormulaTerm.Variable("")).
                raise(new FormulaTerm("").
                append(FormulaTerm._multiplyNum(coefficients[1], 8, true)).AddLeading(FormulaTerm.Variable("")));
            return formula; }
    }
}
