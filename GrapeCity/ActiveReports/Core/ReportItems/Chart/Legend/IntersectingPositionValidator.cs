/*
 * Rejects a candidate position that intersects any label the slice marks as needing consideration.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class IntersectingPositionValidator : IPositionValidator {
        private readonly System.Collections.Generic.List<PieChartLabel> itemsToCheck;

        public IntersectingPositionValidator(PieSlice dataLabelsRuntime) {
            // The list is taken once here, and each later validation reuses it.
            itemsToCheck = dataLabelsRuntime.getItemsNeedConsiderCheck();
        }

        public bool isValidPosition(PieChartLabel dataLabelRuntime, PieLabelInfo args) {
            return (dataLabelRuntime.intersectWith(args.posInfo, itemsToCheck) ? 1 : 0) == EmbeddedArrays.GetInt(0);
        }
    }
}
