/*
 * Fits the data with a FourierRegression built from the two optional settings and wrapped in a
 * PolynomialRegression, then stores its equation and R-squared.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LogarithmicFit : CurveFitBase
    {
        private FourierRegression regression;
        public LogarithmicFit(double? firstOption = null, double? secondOption = null)
        {
            regression = new FourierRegression(firstOption, secondOption);
        }
        protected override void FitCore(List<double?> xValues, List<double?> yValues)
        {
            // No value check is made here, so missing x or y entries go straight to the
            // regression.
            PolynomialRegression<FourierRegression> model = new PolynomialRegression<FourierRegression>(regression, xValues, yValues);
            Equation = model.equation();
            RSquare = model.rSquare();
        }
    }
}
