/*
 * Extends point attachment info with a settable flag, set in the constructor, that records whether
 * the x direction is inside.
 */
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Basic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class DirectionalPointAttachmentInfo : PointAttachmentInfo {
        private bool isXDirInside;
        public bool xDirIsInside {
            get {
                return isXDirInside;
            }
            set {
                isXDirInside = value;
            }
        }
        /// <summary>
        /// The point and all four vectors go straight to the base class; this class keeps only the
        /// flag.
        /// </summary>
        public DirectionalPointAttachmentInfo(IPoint2 env, Vector2D dim1, Vector2D dim2, Vector2D computingDim, Vector2D independentDim, bool flag) : base(env, dim1, dim2, computingDim, independentDim) {
            xDirIsInside = flag;
        }
    }
}
