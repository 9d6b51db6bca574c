/*
 * Fits a PolynomialTrendline2, either on the raw data or, when no second option is given, on data
 * normalized by ValueScales built from x and y. The scaled fit is wrapped in a CompositeTransform
 * made from the inverted y scale, the scaled curve and the x scale. A clone of the curve, moved
 * back to data units, supplies the expression shown.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ScaledFit : CurveFitBase
    {
        private PolynomialTrendline2 trendline;
        private double? secondOption;
        private ValueScale xScale;
        private ValueScale yScale;
        public ScaledFit(double? firstOption = null, double? secondOption = null)
        {
            trendline = new PolynomialTrendline2(firstOption, secondOption);
            this.secondOption = secondOption;
        }
        protected override void FitCore(List<double?> xValues, List<double?> yValues)
        {
            // When a second option is set, the trendline is fitted on the raw values and no
            // scaling is done.
            if (secondOption.HasValue)
            {
                PolynomialRegression<PolynomialTrendline2> model = new PolynomialRegression<PolynomialTrendline2>(trendline, xValues, yValues);
                Equation = model.equation();
                RSquare = model.rSquare();
                return;
            }
            // Both scales must be built before the mapping, because NormalizeX and NormalizeY read
            // these fields.
            xScale = ValueScale.FromValues(xValues);
            yScale = ValueScale.FromValues(yValues);
            xValues = ArrayExtensions.Map<double?, double?>(xValues, NormalizeX);
            yValues = ArrayExtensions.Map<double?, double?>(yValues, NormalizeY);
            PolynomialRegression<PolynomialTrendline2> scaledModel = new PolynomialRegression<PolynomialTrendline2>(trendline, xValues, yValues);
            PolynomialTrendline2 scaledEquation = scaledModel.equation();
            if (scaledEquation != null)
            {
                PolynomialTrendline2 expression = scaledEquation.clone();
                // The clone is moved back to data units. With x from 10 to 30, it is scaled by
                // 1/20 and shifted by -10; with y from 0 to 50, it is scaled by 50 and shifted by
                // 0.
                expression.scaleX(1 / (xScale.Max - xScale.Min));
                expression.translateX(-xScale.Min);
                expression.scaleY(yScale.Max - yScale.Min);
                expression.translateY(yScale.Min);
                CompositeTransform composite = new CompositeTransform(new List<ChartElement> { (ChartElement)yScale.Invert(), (ChartElement)scaledEquation, (ChartElement)xScale });
                composite.setExpression(expression.expression());
                Equation = composite;
                RSquare = scaledModel.rSquare();
                return;
            }
            // A null equation from the scaled model clears both results, replacing anything stored
            // by an earlier fit.
            Equation = null;
            RSquare = null;
        }
        private double? NormalizeX(double? value)
        {
            return xScale.Evaluate(value);
        }
        private double? NormalizeY(double? value)
        {
            return yScale.Evaluate(value);
        }
    }
}
