/*
 * Describes one candidate label placement as mutable values read by the position validators. The
 * rectangle gives bounds, and its center gives the angle for labels without lines. The connection
 * point and line points describe the connecting line.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class PositionInfo {
        private RotatedRectangle rotatedRectangleValue;

        private System.Collections.Generic.List<IPoint2> linePointsValue;

        private IPoint2 connectionPointValue;

        private double radiusValue;

        private double angleValue;

        /// <summary>
        /// Validators test this rectangle for overlap with the view, the pie and other labels, and
        /// use its center as the anchor when no connecting lines are drawn.
        /// </summary>
        public RotatedRectangle rotatedRectangle {
            get {
                return rotatedRectangleValue;
            }
            set {
                rotatedRectangleValue = value;
            }
        }

        /// <summary>
        /// Checked together with the rectangle in the line overlap test against the current label.
        /// </summary>
        public System.Collections.Generic.List<IPoint2> linePoints {
            get {
                return linePointsValue;
            }
            set {
                linePointsValue = value;
            }
        }

        /// <summary>
        /// Used instead of the rectangle center as the angle anchor whenever the label needs
        /// connecting lines.
        /// </summary>
        public IPoint2 connectionPoint {
            get {
                return connectionPointValue;
            }
            set {
                connectionPointValue = value;
            }
        }

        public double radius {
            get {
                return radiusValue;
            }
            set {
                radiusValue = value;
            }
        }

        /// <summary>
        /// Compared with a reference angle through a sine test in AngleOffsetPositionValidator.
        /// </summary>
        public double angle {
            get {
                return angleValue;
            }
            set {
                angleValue = value;
            }
        }
    }
}
