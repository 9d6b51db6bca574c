/*
 * Builds a date axis scale that merges optional custom bounds with the computed range, then
 * converts the merged numbers back into date values for the active date mode.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ScaledAxisScale : DateValueScale
    {
        private readonly double? customMin;
        private readonly double? customMax;

        public ScaledAxisScale(double? customMin, double? customMax, IDateScaleCalculator scaleCalculator, ITickBuilder tickBuilder) : base(scaleCalculator, tickBuilder)
        {
            this.customMin = customMin;
            this.customMax = customMax;
        }

        protected override void CalculateMinMax()
        {
            // Upper is converted and set before lower; both merged values must be present.
            IMinMax range = tickCalculator.calculateCustomMinMax(new double?(LowerBound), new double?(UpperBound), customMin, customMax);
            UpperBound = ConvertToDateValue(range.Maximum.Value, GetActualDateMode());
            LowerBound = ConvertToDateValue(range.Minimum.Value, GetActualDateMode());
        }
    }
}
