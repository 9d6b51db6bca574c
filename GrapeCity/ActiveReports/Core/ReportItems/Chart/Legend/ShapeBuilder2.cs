/*
 * Combines two symbols of the same kind into one shape that spans between them, taking style and
 * transform from the second symbol. Box, diamond, dot and triangle outlines are turned into path
 * expressions, joined and filled with the even-odd rule, so only the area inside one outline but
 * not the other is painted; where one outline encloses the other, this gives a ring. Dash, plus
 * and X symbols instead get a line segment from each point of the first symbol to the matching
 * point of the second. Path and image symbols pass the second symbol through, and mixed kinds give
 * null.
 */
using System.Collections.Generic;
using System.Linq;
using GCMatrix = GrapeCity.DataVisualization.Basic.Matrix;
using GCRegion = GrapeCity.DataVisualization.Chart.Region;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Common;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Basic;
using GrapeCity.DataVisualization.Infrastructure;
using GrapeCity.DataVisualization.Resource;
using GrapeCity.DataVisualization.Infrastructure.Compatibility;
using GrapeCity.DataVisualization.Infrastructure.Compatibility.UnitConversion;
using GrapeCity.DataVisualization.Chart.Gauges;
using GrapeCity.DataVisualization.Basic.Collections;
using EngineShape = GrapeCity.DataVisualization.Chart.Shape;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ShapeBuilder2
    {
        /// <summary>
        /// Build paired symbol shaepes.
        /// </summary>
        /// <param name="shapeA">Symbol Shape A</param>
        /// <param name="shapeB">Symbol Shape B</param>
        /// <returns>Result Shape.</returns>
        public static ISymbol _buildSymbolRingSymbol(ISymbol shapeA, ISymbol shapeB)
        {

            // Both symbols must be the same kind; a box paired with a dash, for example, falls
            // through every branch to the null result.
            if (shapeA is IBoxSymbolSet && shapeB is IBoxSymbolSet)
            {
                var box0 = shapeA as IBoxSymbolSet;
                var box1 = shapeB as IBoxSymbolSet;
                var exp0 = PathCommandUtil._getPathExpression(ShapeBuilder4._buildRectangleShape(box0.Box), false);
                var exp1 = PathCommandUtil._getPathExpression(ShapeBuilder4._buildRectangleShape(box1.Box), false);
                // The second symbol's expression comes first, and both outlines share one path so
                // the even-odd fill can cut the overlap out.
                var path = string.Concat(exp1, exp0);
                return new ShapeResult(PathBuilder2._defaultPathBuilder._buildPathFromExpression(path), shapeB.style, shapeB.matrix, null, GrapeCity.DataVisualization.Options.PathFillType.evenodd);
            }
            else if (shapeA is IDashSymbolSet && shapeB is IDashSymbolSet)
            {
                IDashSymbolSet sA = shapeA as IDashSymbolSet;
                IDashSymbolSet sB = shapeB as IDashSymbolSet;
                List<IPolylineShape2> lines = new List<IPolylineShape2>();
                // Points are paired by index and the loop stops at the shorter list, so extra
                // points on either side get no segment.
                for (int i = 0; i < sA.Dash.points.Count && i < sB.Dash.points.Count; i++)
                {
                    ArrayExtensions.Append(lines, new IPolylineShape2[] { new PolylineShape(new List<IPoint2> { sA.Dash.points[i], sB.Dash.points[i] }, null) });
                }

                // Each segment is a two-point polyline, and together they make up the returned
                // line shape, with the second symbol's style and matrix.
                return new ShapeResult(ShapeBuilder4._buildLineShapes(lines), shapeB.style, shapeB.matrix, null, GrapeCity.DataVisualization.Options.PathFillType.evenodd);
            }
            else if (shapeA is IDiamondSymbolSet && shapeB is IDiamondSymbolSet)
            {
                var box0 = shapeA as IDiamondSymbolSet;
                var box1 = shapeB as IDiamondSymbolSet;
                var exp0 = PathCommandUtil._getPathExpression(ShapeBuilder4._buildPolygonShape(box0.diamond), false);
                var exp1 = PathCommandUtil._getPathExpression(ShapeBuilder4._buildPolygonShape(box1.diamond), false);
                var path = string.Concat(exp1, exp0);
                return new ShapeResult(PathBuilder2._defaultPathBuilder._buildPathFromExpression(path), shapeB.style, shapeB.matrix, null, GrapeCity.DataVisualization.Options.PathFillType.evenodd);
            }
            else if (shapeA is IDotSymbolSet && shapeB is IDotSymbolSet)
            {
                var box0 = shapeA as IDotSymbolSet;
                var box1 = shapeB as IDotSymbolSet;
                var exp0 = PathCommandUtil._getPathExpression(ShapeBuilder4._buildArcShape(box0.dot), false);
                var exp1 = PathCommandUtil._getPathExpression(ShapeBuilder4._buildArcShape(box1.dot), false);
                // The arcs of the two dots share one path, so under the even-odd rule a smaller
                // dot inside a larger one leaves a hole.
                var path = string.Concat(exp1, exp0);
                return new ShapeResult(PathBuilder2._defaultPathBuilder._buildPathFromExpression(path), shapeB.style, shapeB.matrix, null, GrapeCity.DataVisualization.Options.PathFillType.evenodd);
            }
            else if (shapeA is IPlusSymbolSet && shapeB is IPlusSymbolSet)
            {
                IPlusSymbolSet sA = shapeA as IPlusSymbolSet;
                IPlusSymbolSet sB = shapeB as IPlusSymbolSet;

                var lines = new List<IPolylineShape2>();
                // The two bars of the plus are joined separately, first bar before second, and
                // each bar stops at its own shorter point count.
                for (int i = 0; i < sA.plusLine1.points.Count && i < sB.plusLine1.points.Count; i++)
                {
                    ArrayExtensions.Append(lines, new IPolylineShape2[] { new PolylineShape(new List<IPoint2> { sA.plusLine1.points[i], sB.plusLine1.points[i] }, null) });
                }

                for (int i = 0; i < sA.plusLine2.points.Count && i < sB.plusLine2.points.Count; i++)
                {
                    ArrayExtensions.Append(lines, new IPolylineShape2[] { new PolylineShape(new List<IPoint2> { sA.plusLine2.points[i], sB.plusLine2.points[i] }, null) });
                }

                return new ShapeResult(ShapeBuilder4._buildLineShapes(lines), shapeB.style, shapeB.matrix, null, GrapeCity.DataVisualization.Options.PathFillType.evenodd);
            }
            else if (shapeA is ITriangleSymbolSet && shapeB is ITriangleSymbolSet)
            {
                var box0 = shapeA as ITriangleSymbolSet;
                var box1 = shapeB as ITriangleSymbolSet;
                var exp0 = PathCommandUtil._getPathExpression(ShapeBuilder4._buildPolygonShape(box0.triangle), false);
                var exp1 = PathCommandUtil._getPathExpression(ShapeBuilder4._buildPolygonShape(box1.triangle), false);
                var path = string.Concat(exp1, exp0);
                return new ShapeResult(PathBuilder2._defaultPathBuilder._buildPathFromExpression(path), shapeB.style, shapeB.matrix, null, GrapeCity.DataVisualization.Options.PathFillType.evenodd);
            }
            else if (shapeA is IXSymbolSet && shapeB is IXSymbolSet)
            {
                IXSymbolSet sA = shapeA as IXSymbolSet;
                IXSymbolSet sB = shapeB as IXSymbolSet;

                var lines = new List<IPolylineShape2>();
                // Same pairing as the plus case, applied to the two strokes of the X.
                for (int i = 0; i < sA.xLine1.points.Count && i < sB.xLine1.points.Count; i++)
                {
                    ArrayExtensions.Append(lines, new IPolylineShape2[] { new PolylineShape(new List<IPoint2> { sA.xLine1.points[i], sB.xLine1.points[i] }, null) });
                }

                for (int i = 0; i < sA.xLine2.points.Count && i < sB.xLine2.points.Count; i++)
                {
                    ArrayExtensions.Append(lines, new IPolylineShape2[] { new PolylineShape(new List<IPoint2> { sA.xLine2.points[i], sB.xLine2.points[i] }, null) });
                }

                return new ShapeResult(ShapeBuilder4._buildLineShapes(lines), shapeB.style, shapeB.matrix, null, GrapeCity.DataVisualization.Options.PathFillType.evenodd);
            }
            else if (shapeA is IPathSymbolSet && shapeB is IPathSymbolSet)
            {
                // Path symbols aren't blended; the second symbol is returned unchanged, with its
                // own style and matrix.
                return shapeB;
            }
            else if (shapeA is IImageSymbolSet && shapeB is IImageSymbolSet)
            {
                return shapeB;
            }

            // Reached when the kinds differ or match none of the branches above.
            return null;
        }
    }
}
