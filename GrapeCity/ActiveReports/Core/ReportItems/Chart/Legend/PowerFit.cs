/*
 * Fits the data by passing a LinearRegression built from the optional setting into a
 * LinearRegression2 model, then stores its equation and R-squared. No input values are checked
 * first.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PowerFit : CurveFitBase
    {
        private LinearRegression regression;
        public PowerFit(double? option = null)
        {
            regression = new LinearRegression(option);
        }
        protected override void FitCore(List<double?> xValues, List<double?> yValues)
        {
            LinearRegression2<LinearRegression> model = new LinearRegression2<LinearRegression>(regression, xValues, yValues);
            Equation = model.equation();
            RSquare = model.rSquare();
        }
    }
}
