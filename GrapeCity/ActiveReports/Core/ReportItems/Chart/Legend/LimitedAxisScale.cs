/*
 * Builds a logarithmic axis scale for a given base, where each custom bound that is set turns off
 * nice rounding on its side and is merged with the computed range in UpdateMinMaxFromRange.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LimitedAxisScale : LogarithmicScale
    {
        private readonly double? customMin;
        private readonly double? customMax;

        public LimitedAxisScale(double logBase, double? customMin, double? customMax, ILogScaleCalculator scaleCalculator, ITickBuilder tickBuilder) : base(logBase, scaleCalculator, tickBuilder)
        {
            this.customMin = customMin;
            this.customMax = customMax;
        }

        protected override double CalculateNiceMin(double value)
        {
            // A set custom minimum keeps the value unrounded; otherwise the base logarithmic
            // rounding applies.
            if (customMin.HasValue)
            {
                return value;
            }

            return base.CalculateNiceMin(value);
        }

        protected override double CalculateNiceMax(double value)
        {
            if (customMax.HasValue)
            {
                return value;
            }

            return base.CalculateNiceMax(value);
        }

        protected override void UpdateMinMaxFromRange()
        {
            // Lower is assigned before upper here, the reverse of CustomAxisScale; both merged
            // values must be present, since Value throws on an empty nullable.
            IMinMax range = calculator.calculateCustomMinMax(new double?(LowerBound), new double?(UpperBound), customMin, customMax);
            LowerBound = range.Minimum.Value;
            UpperBound = range.Maximum.Value;
        }
    }
}
