/*
 * Rejects a candidate rectangle that intersects the pie pieces, using the pie center and the
 * label's offset.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class PieIntersectionPositionValidator : IPositionValidator {
        public bool isValidPosition(PieChartLabel dataLabelRuntime, PieLabelInfo args) {
            return (dataLabelRuntime._isIntersectWithPiePieces(args.pieCenter, args.posInfo.rotatedRectangle, dataLabelRuntime.offset()) ? 1 : 0) == EmbeddedArrays.GetInt(0);
        }
    }
}
