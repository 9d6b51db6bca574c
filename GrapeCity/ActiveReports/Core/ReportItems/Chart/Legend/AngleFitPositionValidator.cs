/*
 * Validates a candidate pie label position. For labels without connecting lines, the angle between
 * the candidate rectangle's center and the pie center must fit within the label's start and end
 * angles.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class AngleFitPositionValidator : IPositionValidator {
        public bool isValidPosition(PieChartLabel dataLabelRuntime, PieLabelInfo args) {
            if ((!dataLabelRuntime.needConnectingLines() ? 0 : 1) == 0) {
                return GeometryHelper.__isFitAngle(GeometryHelper.__getAngleByPoints(args.posInfo.rotatedRectangle.center, args.pieCenter), dataLabelRuntime.startAngle(), dataLabelRuntime.endAngle());
            }
            return EmbeddedArrays.GetInt(1) != 0;
        }
    }
}
