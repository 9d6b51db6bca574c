/*
 * Normalizes a nullable angle. Null passes through. NaN raises a validation error whose single
 * argument is the value. Any other number is first brought into the bounds GetDouble(57) to
 * GetDouble(19) by NormalizeAngle. It is then shifted up or down by GetDouble(19) if it lies at or
 * below GetDouble(88) or above GetDouble(17).
 */
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AngleValidator : ValidatorBase<double?>
    {
        public AngleValidator(bool strict = true) : base(strict)
        {
        }
        public override double? validate(double? value, string propertyName, object target)
        {
            if (!value.HasValue)
            {
                return null;
            }
            if (!NumberUtil.isNaN(value))
            {
                double angle = NormalizeAngle(value.Value);
                if (angle <= EmbeddedArrays.GetDouble(88))
                {
                    angle += EmbeddedArrays.GetDouble(19);
                }
                // The two shifts are tested in turn, so a value raised by the first can still be
                // lowered by the second if it then exceeds GetDouble(17).
                if (angle > EmbeddedArrays.GetDouble(17))
                {
                    angle -= EmbeddedArrays.GetDouble(19);
                }
                return angle;
            }
            object[] args = new object[EmbeddedArrays.GetInt(1)];
            args[EmbeddedArrays.GetInt(0)] = value;
            this.ThrowValidationError<double?>(value, propertyName, target, (ErrorCode)EmbeddedArrays.GetInt(17), args);
            // This null is returned only if ThrowValidationError returns instead of throwing.
            return null;
        }
        private double NormalizeAngle(double angle)
        {
            // Each pass moves the angle by GetDouble(18) toward the bounds, so a value far outside
            // them needs many passes before the loop ends.
            while (angle < EmbeddedArrays.GetDouble(57) || angle > EmbeddedArrays.GetDouble(19))
            {
                if (angle < EmbeddedArrays.GetDouble(57))
                {
                    angle += EmbeddedArrays.GetDouble(18);
                }
                if (angle > EmbeddedArrays.GetDouble(19))
                {
                    angle -= EmbeddedArrays.GetDouble(18);
                }
            }
            return angle;
        }
    }
}
