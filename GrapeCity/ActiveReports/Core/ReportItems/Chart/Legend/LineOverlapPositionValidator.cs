/*
 * Rejects positions where a label would collide with the fixed current label. First, the
 * candidate's anchor angle, measured against the current label's check angle, must fall on the
 * same side as the label's own angle measured against the current label's angle. Only then is the
 * candidate's rectangle and line path tested for overlap, using the label's connecting line width.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class LineOverlapPositionValidator : IPositionValidator {
        private readonly PieChartLabel current;

        public LineOverlapPositionValidator(PieChartLabel current) {
            this.current = current;
        }

        public bool isValidPosition(PieChartLabel dataLabelRuntime, PieLabelInfo args) {
            bool needLines = dataLabelRuntime.needConnectingLines();
            PositionInfo posInfo = args.posInfo;
            IPoint2 pieCenter = args.pieCenter;
            double positionAngle = GeometryHelper.__getAngleByPoints((!needLines ? 0 : 1) != 0 ? posInfo.connectionPoint : posInfo.rotatedRectangle.center, pieCenter);
            double checkAngle = current._getAngleForCheckOrder(pieCenter);
            // If the candidate falls on the other side of the current label, it is rejected
            // without the geometric overlap test.
            if (MathHelper.sin(new System.Nullable<double>(positionAngle - checkAngle)) > EmbeddedArrays.GetDouble(0) == MathHelper.sin(new System.Nullable<double>(dataLabelRuntime.angle() - current.angle())) > EmbeddedArrays.GetDouble(0)) {
                return (current._intersectsWithRotatedRectangleAndLines(posInfo.rotatedRectangle, posInfo.linePoints, dataLabelRuntime.connectingLineWidth()) ? 1 : 0) == EmbeddedArrays.GetInt(0);
            }
            return EmbeddedArrays.GetInt(0) != 0;
        }
    }
}
