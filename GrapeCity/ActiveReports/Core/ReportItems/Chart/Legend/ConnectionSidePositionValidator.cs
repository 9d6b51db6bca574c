/*
 * Keeps a label's candidate position on the same side of a dividing direction as the label's own
 * angle. The sines of the two angles minus the step must both fall on the same side of a stored
 * threshold. The candidate anchor is the connection point when lines are drawn, otherwise the
 * rectangle center.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class ConnectionSidePositionValidator : IPositionValidator {
        private readonly double angleStep;

        public ConnectionSidePositionValidator(double angleStep) {
            this.angleStep = angleStep;
        }

        public bool isValidPosition(PieChartLabel dataLabelRuntime, PieLabelInfo args) {
            return MathHelper.sin(new System.Nullable<double>(GeometryHelper.__getAngleByPoints((!dataLabelRuntime.needConnectingLines() ? 0 : 1) != 0 ? args.posInfo.connectionPoint : args.posInfo.rotatedRectangle.center, args.pieCenter) - angleStep)) > EmbeddedArrays.GetDouble(0) == MathHelper.sin(new System.Nullable<double>(dataLabelRuntime.angle() - angleStep)) > EmbeddedArrays.GetDouble(0);
        }
    }
}
