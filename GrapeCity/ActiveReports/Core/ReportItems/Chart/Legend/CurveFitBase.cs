/*
 * Shared base for the curve fits, which stores an equation and an R-squared value that the two
 * getters return. Fit passes the data to the subclass's FitCore, which fills both fields.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class CurveFitBase
    {
        protected ChartElement Equation;
        protected ConstantTrendline RSquare;
        protected abstract void FitCore(List<double?> xValues, List<double?> yValues);
        public CurveFitBase()
        {
            Equation = null;
            RSquare = null;
        }
        public void Fit(List<double?> xValues, List<double?> yValues)
        {
            // Null lists, lists of unequal length or empty lists skip FitCore, so the fields keep
            // their previous values, which are null for a new instance.
            if (xValues != null && yValues != null && xValues.Count == yValues.Count && xValues.Count > 0)
            {
                FitCore(xValues, yValues);
            }
        }
        public ChartElement _getFunction()
        {
            return Equation;
        }
        public ConstantTrendline _getRSquare()
        {
            return RSquare;
        }
    }
}
