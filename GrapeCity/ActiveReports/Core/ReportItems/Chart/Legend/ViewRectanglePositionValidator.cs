/*
 * Rejects any candidate whose rotated rectangle intersects the view rectangle supplied in the
 * arguments.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class ViewRectanglePositionValidator : IPositionValidator {
        public bool isValidPosition(PieChartLabel dataLabelRuntime, PieLabelInfo args) {
            return (dataLabelRuntime._isIntersectWithViewRectangle(args.posInfo.rotatedRectangle, args.viewRect) ? 1 : 0) == EmbeddedArrays.GetInt(0);
        }
    }
}
