/*
 * Chooses a date scale for an axis: explicit bounds read from the axis lead to ScaledAxisScale,
 * and otherwise a plain DateValueScale is built. The series doubles as the date calculator, and a
 * shared default instance is exposed.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TimeAxisScaleBuilder : IScaleBuilder
    {
        public IScale2 build(IAxis2 axis, ITickBuilder tickBuilder, ChartSeries3 series = null, ScaleCallback callback = null)
        {
            double? minimum = GetMinimum(axis);
            double? maximum = GetMaximum(axis);
            // A null series, or one that does not implement IDateScaleCalculator, gives a null
            // calculator through the as cast.
            IDateScaleCalculator calculator = series as IDateScaleCalculator;
            // One bound is enough to pick the scaled variant; the other stays null.
            if (minimum.HasValue || maximum.HasValue)
                return new ScaledAxisScale(minimum, maximum, calculator, tickBuilder);
            return new DateValueScale(calculator, tickBuilder);
        }

        private double? GetMinimum(IAxis2 axis)
        {
            double? minimum = default(double?);
            if (axis.min != null)
            {
                // Only a bound whose type is 0 or equals the table entry contributes its value; a
                // missing bound or any other type yields null.
                if ((int)axis.min.type == 0 || (int)axis.min.type == EmbeddedArrays.GetInt(1))
                {
                    minimum = new double?(axis.min.value);
                }
            }
            return minimum;
        }

        private double? GetMaximum(IAxis2 axis)
        {
            double? maximum = default(double?);
            if (axis.max != null)
            {
                if ((int)axis.max.type == 0 || (int)axis.max.type == EmbeddedArrays.GetInt(1))
                {
                    maximum = new double?(axis.max.value);
                }
            }
            return maximum;
        }

        public TimeAxisScaleBuilder()
        {
        }

        public static readonly TimeAxisScaleBuilder defaultTimeAxisScaleBuilder = new TimeAxisScaleBuilder();
    }
}
