/*
 * Accepts a position only if it keeps the label in order among the labels of the same pie piece,
 * following the layout's clockwise flag, and does not overlap any of those labels.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class ClockwiseOrderPositionValidator : IPositionValidator {
        private readonly System.Collections.Generic.List<PieChartLabel> samePieceDataLabels;

        public ClockwiseOrderPositionValidator(System.Collections.Generic.List<PieChartLabel> samePieceDataLabels) {
            this.samePieceDataLabels = samePieceDataLabels;
        }

        public bool isValidPosition(PieChartLabel dataLabelRuntime, PieLabelInfo args) {
            // The order check runs first; the intersection test against the same list runs only
            // for positions that are already in order.
            if (dataLabelRuntime._isInOrder(args.posInfo, samePieceDataLabels, args.pieCenter, args.clockwise)) {
                return (dataLabelRuntime.intersectWith(args.posInfo, samePieceDataLabels) ? 1 : 0) == EmbeddedArrays.GetInt(0);
            }

            return EmbeddedArrays.GetInt(0) != 0;
        }
    }
}
