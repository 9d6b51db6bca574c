/*
 * Works like FarthestJunctionFinder for a bubble callout, but also sets the callout's pointer
 * type. Position zero sets a fixed pointer type and returns the transformed box center. Otherwise
 * four anchors are transformed, and FindFarthestPoint scans them for the largest dot product with
 * the attachment's y direction or its reverse. It then passes the winning anchor's index to the
 * shape's _setPointerTypeWithIndex.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.ActiveReports.Rendering.Chart;
using GrapeCity.ActiveReports.Toolkit.Chart;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointerJunctionFinder : JunctionLayouter
    {
        private readonly AnnotationOption annotationOption;

        private readonly BubbleCalloutShape calloutShape;

        public PointerJunctionFinder(AnnotationOption option, BubbleCalloutShape shape)
        {
            annotationOption = option;
            calloutShape = shape;
        }

        public IPoint2 _getJunction(ITransformMatrix matrix, PointAttachmentInfo attachment)
        {
            IRectangle box = calloutShape.GetBoundingBox();
            GrapeCity.DataVisualization.Options.AnnotationPosition position = annotationOption.position;
            if ((int)position == 0)
            {
                // The pointer type is set here because the center case never reaches
                // FindFarthestPoint, which sets it in every other case.
                calloutShape._setPointerType((GrapeCity.DataVisualization.Chart.BubblePointerType)EmbeddedArrays.GetInt(0));
                return TransformHelper._transformPoint(matrix, box.center, null);
            }

            List<IPoint2> points = TransformHelper._transformPoints(matrix, GetAnchorPoints(box));
            if ((int)position == EmbeddedArrays.GetInt(1))
            {
                return FindFarthestPoint(points, attachment.yDir);
            }

            return FindFarthestPoint(points, attachment.yDir._reverse());
        }

        private List<IPoint2> GetAnchorPoints(IRectangle box)
        {
            // The bottom and right anchors are pushed outward by the pointer's height, while the
            // top and left ones stay on the box edges. Their list order (bottom, top, left, right)
            // is the index that FindFarthestPoint hands to the shape.
            double pointerHeight = calloutShape.pointerSize.height;
            return new List<IPoint2>()
            {
                GeometryFactory.buildPoint(box.left + box.width / EmbeddedArrays.GetDouble(24), box.bottom + pointerHeight),
                GeometryFactory.buildPoint(box.left + box.width / EmbeddedArrays.GetDouble(24), box.top),
                GeometryFactory.buildPoint(box.left, box.top + box.height / EmbeddedArrays.GetDouble(24)),
                GeometryFactory.buildPoint(box.right + pointerHeight, box.top + box.height / EmbeddedArrays.GetDouble(24))
            };
        }

        private IPoint2 FindFarthestPoint(List<IPoint2> points, Vector2D direction)
        {
            // The scan starts from a stored projection bound, a starting index and a starting
            // point. A point replaces the best one only when its projection is strictly greater,
            // so on ties the earlier index wins. If no point beats the bound, the starting index
            // and point are what come out.
            double maxProjection = EmbeddedArrays.GetDouble(55);
            IPoint2 result = GeometryFactory.buildPoint(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0));
            int farthestIndex = EmbeddedArrays.GetInt(0);
            for (int i = EmbeddedArrays.GetInt(0); i < points.Count; i += EmbeddedArrays.GetInt(1))
            {
                IPoint2 point = ArrayExtensions.Get<IPoint2>(points, i);
                double projection = direction.Dot(VectorFactory._buildVector(point.x, point.y));
                if (!(projection > maxProjection))
                {
                    continue;
                }

                farthestIndex = i;
                maxProjection = projection;
                result.x = point.x;
                result.y = point.y;
            }

            calloutShape._setPointerTypeWithIndex(farthestIndex);
            return result;
        }
    }
}
