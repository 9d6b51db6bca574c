/*
 * Validates a pie label position by requiring the candidate's angle to lie past a reference angle,
 * shifted by a fixed step in the layout direction. The reference angle is normally the angle from
 * the stored center to the label's start point. The sine of the difference between the two angles
 * decides which side the candidate falls on.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class AngleOffsetPositionValidator : IPositionValidator {
        private readonly IPoint2 center;

        private readonly double angleStep;

        /// <summary>
        /// A null center or a step at or below a stored threshold throws a chart error; for the
        /// step case, the rejected step value is passed as the error argument.
        /// </summary>
        public AngleOffsetPositionValidator(IPoint2 center, double angleStep) {
            if ((center == null ? 0 : 1) == 0) {
                throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(34), System.Array.Empty<object>());
            }

            if (angleStep <= EmbeddedArrays.GetDouble(0)) {
                int errorCode = EmbeddedArrays.GetInt(35);
                object[] errorArgs = new object[EmbeddedArrays.GetInt(1)];
                errorArgs[EmbeddedArrays.GetInt(0)] = angleStep;
                throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode)errorCode, errorArgs);
            }

            this.center = center;
            this.angleStep = angleStep;
        }

        public bool isValidPosition(PieChartLabel dataLabelRuntime, PieLabelInfo args) {
            IPoint2 startPoint = dataLabelRuntime._startPoint;
            bool clockwise = args.clockwise;
            IPoint2 centerPoint = center;
            double referenceAngle;
            // When the start point coincides with the center, there is no direction to measure.
            // The reference then falls back on the label's angle, offset against the layout
            // direction by the angle range divided by a stored divisor.
            if (centerPoint.x == startPoint.x && centerPoint.y == startPoint.y) {
                double labelAngle = dataLabelRuntime.angle();
                double halfRange = args.layoutOption.angleRange / EmbeddedArrays.GetDouble(24);
                referenceAngle = clockwise ? labelAngle - halfRange : labelAngle + halfRange;
            }
            else {
                referenceAngle = GeometryHelper.__getAngleByPoints(center, startPoint);
            }

            if (clockwise) {
                referenceAngle += angleStep;
            }
            else {
                referenceAngle -= angleStep;
            }

            double sine = MathHelper.sin(new System.Nullable<double>(args.posInfo.angle - referenceAngle));
            // A zero sine means the candidate lies on the reference line or directly opposite it,
            // and this case returns before the side test.
            if (sine == EmbeddedArrays.GetDouble(0)) {
                return EmbeddedArrays.GetInt(0) != 0;
            }

            // Clockwise layouts need the sine above the threshold and counterclockwise ones need
            // it below, so the candidate must lie on the side the layout moves toward.
            return clockwise == sine > EmbeddedArrays.GetDouble(0);
        }
    }
}
