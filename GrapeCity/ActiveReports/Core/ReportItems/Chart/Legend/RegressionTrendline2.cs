/*
 * RegressionTrendline2 fits a regression by passing the x and y data to a PolynomialRegression
 * parameterised with a PowerTrendline2 instance, then storing the resulting equation and
 * R-squared. FitCore refuses to fit when any point is missing or non-positive.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Provides a regression line to help visualize trends in data.
    /// </summary>
    class RegressionTrendline2 : CurveFitBase
    {
        private PowerTrendline2 trendlineStyle = null;

        /// <summary>
        /// Constructor for RegressionTrendline2.
        /// </summary>
        public RegressionTrendline2() : base()
        {
            trendlineStyle = new PowerTrendline2();
        }
        protected override void FitCore(List<double?> x, List<double?> y)
        {
            if (ArrayExtensions.AnyMatches(x, (a, index) =>
            {
                double? yValue = ArrayExtensions.Get(y, index);
                // For example, with x = [1, 2, 0] and y = [3, 4, 5], the third x is 0, so nothing
                // is fitted and Equation and RSquare keep whatever values they held before.
                return a == null || a <= 0 || yValue == null || yValue <= 0;
            }))
            {
                return;
            }
            PolynomialRegression<PowerTrendline2> calculator = new PolynomialRegression<PowerTrendline2>(this.trendlineStyle, x, y);
            Equation = calculator.equation();
            RSquare = calculator.rSquare();
        }
    }
}
