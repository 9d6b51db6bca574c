/*
 * Series layout for rankflow nodes whose outline and hit test come from the node rectangles. The
 * constructor computes Points once from SourcePoints: the top edges from left to right, then the
 * bottom edges in reverse order, closed by repeating the first point. _contains tests a point
 * against that polygon.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RankflowPointLayout : CurveSeriesBase<IRunBuilderLegacy, NodeView>, PointStyleOption, IPointLayoutB, IHitTestable3, ISegmentedPathData, IPathGeometry, IPointsProvider, IInterfaceQueryable
    {
        public RankflowPointLayout(IRunBuilderLegacy builder, List<NodeView> nodes, IStyle2 style) : base(builder, nodes, style)
        {
            Points = buildOutlinePoints();
        }

        // 由节点矩形的上边与下边组成闭合的轮廓.
        private List<IPoint2> buildOutlinePoints()
        {
            var topPoints = new List<IPoint2>();
            var bottomPoints = new List<IPoint2>();

            // With one node or none, both lists stay empty, so the outline is empty and is not
            // closed.
            if (SourcePoints.Count > 1)
            {
                foreach (var node in SourcePoints)
                {
                    double? x = node._getX();
                    double? y = node._getY();
                    // Nodes without a position or a rectangle are left out of the outline.
                    if (!x.HasValue || !y.HasValue)
                    {
                        continue;
                    }

                    IRectangle rect = node._getRect();
                    if (rect == null)
                    {
                        continue;
                    }

                    double left = rect.left;
                    double top = rect.top;
                    double right = rect.right;
                    double bottom = rect.bottom;
                    // Each rectangle adds its top-left and top-right points to the top chain and
                    // its bottom corners to the bottom chain; e.g. rects (0,0)-(10,5) and
                    // (20,2)-(30,8) give top (0,0),(10,0),(20,2),(30,2), then bottom reversed
                    // (30,8),(20,8),(10,5),(0,5).
                    topPoints.Add(GeometryFactory.buildPoint(left, top));
                    bottomPoints.Add(GeometryFactory.buildPoint(left, bottom));
                    topPoints.Add(GeometryFactory.buildPoint(right, top));
                    bottomPoints.Add(GeometryFactory.buildPoint(right, bottom));
                }
            }

            var outline = ArrayExtensions.concat(topPoints, ArrayExtensions.reverse(bottomPoints));
            if (outline.Count > 0)
            {
                // Repeat the first point to close the polygon.
                outline.Add(outline[0]);
            }
            return outline;
        }

        public override bool _contains(double x, double y)
        {
            if (ChartGeometryHelper.IsPointInPolygon(GeometryFactory.buildPoint(x, y), Points))
            {
                return true;
            }
            return false;
        }
    }
}
