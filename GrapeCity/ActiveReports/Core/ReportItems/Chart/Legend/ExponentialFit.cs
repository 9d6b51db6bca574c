/*
 * Fits the data with an ExponentialRegression built from the optional setting and wrapped in a
 * PolynomialRegression, then keeps that model's equation and R-squared.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ExponentialFit : CurveFitBase
    {
        private ExponentialRegression regression;
        public ExponentialFit(double? option = null)
        {
            regression = new ExponentialRegression(option);
        }
        protected override void FitCore(List<double?> xValues, List<double?> yValues)
        {
            // Any missing, zero or negative y value stops the fit and leaves Equation and RSquare
            // unchanged; for example, y values 2, 0, 5 produce no result.
            if (ArrayExtensions.AnyMatches(yValues, value => !value.HasValue || value <= 0))
            {
                return;
            }
            PolynomialRegression<ExponentialRegression> model = new PolynomialRegression<ExponentialRegression>(regression, xValues, yValues);
            Equation = model.equation();
            RSquare = model.rSquare();
        }
    }
}
