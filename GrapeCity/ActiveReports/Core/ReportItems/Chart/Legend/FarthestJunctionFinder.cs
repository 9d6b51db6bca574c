/*
 * Computes where a label's connector joins its host. For position value zero it returns the
 * transformed center of the host's bounding box. Otherwise it transforms four anchor points, one
 * on each of the top, left, right and bottom edges. It then keeps the one farthest along the
 * attachment's y direction, or along its reverse, depending on the position.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.ActiveReports.Rendering.Chart;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class FarthestJunctionFinder : JunctionLayouter
    {
        private readonly AnnotationOption annotationOption;

        private readonly IJunctionHostAlt junctionHost;

        public FarthestJunctionFinder(AnnotationOption option, IJunctionHostAlt host)
        {
            annotationOption = option;
            junctionHost = host;
        }

        public IPoint2 _getJunction(ITransformMatrix matrix, PointAttachmentInfo attachment)
        {
            IRectangle box = junctionHost.GetBoundingBox();
            GrapeCity.DataVisualization.Options.AnnotationPosition position = annotationOption.position;
            if ((int)position == 0)
            {
                return TransformHelper._transformPoint(matrix, box.center, null);
            }

            List<IPoint2> points = TransformHelper._transformPoints(matrix, GetAnchorPoints(box));
            // The transformed coordinates are split into separate x and y lists because
            // PointCalculator._farthestPoint takes them in that form.
            List<double> xValues = ArrayExtensions.Map<double, IPoint2>(points, p => p.x);
            List<double> yValues = ArrayExtensions.Map<double, IPoint2>(points, p => p.y);
            Vector2D farthest;
            // One stored position value searches along attachment.yDir. Every other nonzero
            // position searches the reversed direction, which selects the anchor on the opposite
            // side.
            if ((int)position == EmbeddedArrays.GetInt(1))
            {
                farthest = PointCalculator._farthestPoint(xValues, yValues, attachment.yDir);
            }
            else
            {
                farthest = PointCalculator._farthestPoint(xValues, yValues, attachment.yDir._reverse());
            }

            return GeometryFactory.buildPoint(farthest.X, farthest.Y);
        }

        /// <summary>
        /// The anchors are in the order top, left, right, bottom. Each one lies on its edge, offset
        /// along it by the width or height divided by the same stored constant.
        /// </summary>
        private List<IPoint2> GetAnchorPoints(IRectangle box)
        {
            return new List<IPoint2>()
            {
                GeometryFactory.buildPoint(box.left + box.width / EmbeddedArrays.GetDouble(24), box.top), GeometryFactory.buildPoint(box.left, box.top + box.height /
                EmbeddedArrays.GetDouble(24)), GeometryFactory.buildPoint(box.right, box.top + box.height / EmbeddedArrays.GetDouble(24)), GeometryFactory.buildPoint(box.left + box.width /
                EmbeddedArrays.GetDouble(24), box.bottom)
            };
        }
    }
}
