/*
 * Fits the data with a LogarithmicRegression wrapped in a PolynomialRegression, then stores that
 * model's equation and R-squared.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LinearFit : CurveFitBase
    {
        private LogarithmicRegression regression;
        public LinearFit()
        {
            regression = new LogarithmicRegression();
        }
        protected override void FitCore(List<double?> xValues, List<double?> yValues)
        {
            // Any missing, zero or negative x value skips the fit. The y values are not checked
            // here, so missing y entries still reach the regression.
            if (ArrayExtensions.AnyMatches(xValues, value => !value.HasValue || value <= 0))
            {
                return;
            }
            PolynomialRegression<LogarithmicRegression> model = new PolynomialRegression<LogarithmicRegression>(regression, xValues, yValues);
            Equation = model.equation();
            RSquare = model.rSquare();
        }
    }
}
