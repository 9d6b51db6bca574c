/*
 * Holds the window length for the period indicators. Values that are null, NaN or not above 1 are
 * rejected, and the getter returns 2 until a valid period is stored.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class PeriodIndicatorBase : IndicatorBase
    {
        private double? periodValue;
        public double? period
        {
            get
            {
                if (!periodValue.HasValue)
                    return 2;
                return periodValue.Value;
            }
            set
            {
                SetPeriod(value);
            }
        }
        public PeriodIndicatorBase(double? period)
        {
            SetPeriod(period);
        }
        private void SetPeriod(double? value)
        {
            // An invalid later assignment keeps the previous valid period rather than clearing it.
            if (!NumberUtil.isNaN(value) && value.HasValue && value.Value > 1)
            {
                periodValue = value;
            }
        }
    }
}
