/*
 * Stores an optional minimum and maximum as a mutable pair that satisfies IMinMax. Either bound
 * may be null, the constructor and setters store values as given, and nothing checks that the
 * minimum stays below the maximum.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AxisRange : IMinMax
    {
        private double? minimum;

        private double? maximum;

        public AxisRange(double? minimum, double? maximum)
        {
            Minimum = minimum;
            Maximum = maximum;
        }

        public double? Minimum
        {
            get
            {
                return minimum;
            }

            set
            {
                minimum = value;
            }
        }

        public double? Maximum
        {
            get
            {
                return maximum;
            }

            set
            {
                maximum = value;
            }
        }
    }
}
