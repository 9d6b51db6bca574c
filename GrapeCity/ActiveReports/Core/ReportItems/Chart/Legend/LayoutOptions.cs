/*
 * Holds numeric pie label layout settings in plain settable properties, with no range checks on
 * assignment. Among the shown validators, AngleOffsetPositionValidator reads angleRange, dividing
 * it to offset its reference angle when a label's start point coincides with the center.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class LayoutOptions {
        private double angleStepValue;

        private double pushAngleStepValue;

        private double angleRangeValue;

        private double radiusStepValue;

        private double pointNormalizeUnitValue;

        private double horizontalLineWidthValue;

        public double angleStep {
            get {
                return angleStepValue;
            }
            set {
                angleStepValue = value;
            }
        }

        public double pushAngleStep {
            get {
                return pushAngleStepValue;
            }
            set {
                pushAngleStepValue = value;
            }
        }

        /// <summary>
        /// AngleOffsetPositionValidator uses this value through args.layoutOption, so changing it
        /// moves that validator's fallback reference angle.
        /// </summary>
        public double angleRange {
            get {
                return angleRangeValue;
            }
            set {
                angleRangeValue = value;
            }
        }

        public double radiusStep {
            get {
                return radiusStepValue;
            }
            set {
                radiusStepValue = value;
            }
        }

        public double pointNormalizeUnit {
            get {
                return pointNormalizeUnitValue;
            }
            set {
                pointNormalizeUnitValue = value;
            }
        }

        public double horizontalLineWidth {
            get {
                return horizontalLineWidthValue;
            }
            set {
                horizontalLineWidthValue = value;
            }
        }
    }
}
