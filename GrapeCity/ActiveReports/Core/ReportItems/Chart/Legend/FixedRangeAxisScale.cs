/*
 * Builds a value axis whose automatic bounds are merged with optional custom limits through the
 * calculator's calculateCustomMinMax when ApplyCustomMinMax runs; unlike CustomAxisScale, no lock
 * flags or rounding overrides are involved.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class FixedRangeAxisScale : ValueAxis
    {
        private readonly double? customMin;
        private readonly double? customMax;

        public FixedRangeAxisScale(double? customMin, double? customMax, IIntervalScaleCalculator scaleCalculator, ITickBuilder tickBuilder, ScaleCallback callback) : base(scaleCalculator, tickBuilder, callback)
        {
            this.customMin = customMin;
            this.customMax = customMax;
        }

        protected override void ApplyCustomMinMax()
        {
            // Both merged bounds must come back non-null, or reading Value throws.
            IMinMax range = calculator.calculateCustomMinMax(new double?(LowerBound), new double?(UpperBound), customMin, customMax);
            LowerBound = range.Minimum.Value;
            UpperBound = range.Maximum.Value;
        }
    }
}
