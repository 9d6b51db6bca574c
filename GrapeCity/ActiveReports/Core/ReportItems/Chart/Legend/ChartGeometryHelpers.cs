/*
 * Static geometry helpers for chart annotations. The parsing helpers turn path and coordinate
 * strings into point views or anchor points, and a text helper evaluates a label template against
 * a series point. The direction helpers build x/y unit vectors for a group view, allowing for
 * radial modes, swapped axes and reversed scales. The rectangle helpers then use those vectors to
 * name a rectangle's corners and take its edge midpoints.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartGeometryHelpers
    {
        /// <summary>
        /// Returns null when the path string builds no series-data expression. Otherwise the built
        /// expression is resolved against every point view of the plot.
        /// </summary>
        public static List<IPointView2> _parsePointPath(IPlotView data, string pathString)
        {
            var result = SeriesDataBuilder._defaultBuilder._build(pathString);
            if (result != null)
            {
                var parser = new DefaultSeriesBuilder(result);
                return parser._build(data._getPointViews());
            }

            return null;
        }

        /// <summary>
        /// Works like _parsePointPath but yields a single anchor point, or null when the coordinate
        /// string does not build an expression.
        /// </summary>
        public static IPoint _parseCoordinateValue(string coord)
        {
            var result = ExpressionBuilder2._defaultBuilder._build(coord);
            if (result != null)
            {
                var parser = new AnchorPointBuilder(result);
                return parser._build();
            }

            return null;
        }

        /// <summary>
        /// Only a boundary that is both IPointView2 and IPointView gets its template evaluated. A
        /// null boundary, or any other view, returns the input string unchanged.
        /// </summary>
        public static string _parseTextBoundValues(IView boundary, string str)
        {
            if (boundary != null)
            {
                if (boundary is IPointView2)
                {
                    if (boundary is IPointView seriesPointView)
                    {
                        // Chart syntax
                        var syntaxEngine = TemplateSyntaxEngine._defaultSyntaxEngine();
                        var astNode = syntaxEngine.parse(str);
                        var textEncodingDefinitions = seriesPointView._getCartesianSeriesView()
                            ._getCartesianGroupView()._getCartesianPlotView()._getCartesianPlotDefinition()
                            ._getGenericEncodingsDefinition()._textEncodingDefinitions;
                        var plugins = seriesPointView._getPlotDefinition()._plotConfigOption.plugins;
                        var pluginCollection = seriesPointView._getPlotDefinition()._pluginCollection;
                        // Names in the template are resolved by a chain of resolvers: first the
                        // token resolver, which uses the plot's text encodings and string
                        // formatting, then the point view itself, then the data-label format. The
                        // plot's plugins are passed to the evaluator alongside the chain.
                        var predefineVariable = new TokenValueResolver(seriesPointView, textEncodingDefinitions,
                            seriesPointView._getCartesianSeriesView()._getCartesianGroupView()
                                ._getCartesianPlotView()._stringFormatting(), seriesPointView);
                        var data = new DefaultFormatResolver(seriesPointView._getPlotView()._getDataLabelOptionForPointView()
                            .format, seriesPointView);
                        var evaluate = syntaxEngine.evaluate(astNode,
                            new ChainedValueResolver(predefineVariable, seriesPointView, data), plugins, pluginCollection);
                        // The evaluated text is split into lines by the point view, and the lines
                        // are then joined with no separator, so the result is a single unbroken
                        // string.
                        var textBoundLines = seriesPointView._toLines(evaluate);

                        return string.Join("", textBoundLines);
                    }
                }
            }

            return str;
        }

        public static bool _xReversed(CartesianGroupView drawViewLeaf)
        {
            return drawViewLeaf._xAxisView()._scaleModel._getReversed();
        }

        public static bool _yReversed(CartesianGroupView drawViewLeaf)
        {
            return drawViewLeaf._yAxisView()._scaleModel._getReversed();
        }

        /// <summary>
        /// Use drawViewLeaf._getAxisMode() to build the direction
        /// </summary>
        public static DirectionPair _getXYDirection(CartesianGroupView drawViewLeaf, double? outerMiddleAngle = null)
        {
            // Cartesian modes keep these default horizontal and vertical vectors; only the radial
            // and polygonal modes replace them.
            var xAxisViewModel = VectorFactory._buildHorizontalVector();
            var yAxisViewModel = VectorFactory._buildVerticalVector();
            switch (drawViewLeaf._getAxisMode())
            {
                case AxisMode.Radial:
                case AxisMode.Polygonal:
                    if (outerMiddleAngle == null)
                    {
                        outerMiddleAngle = 0;
                    }

                    // In radial modes x points along the outer middle angle, which defaults to 0.
                    // Y is x turned by π/2. For an angle of 0, x is (1,0) and y is (cos π/2, sin
                    // π/2) ≈ (0,1). For π/2, x ≈ (0,1) and y ≈ (−1,0).
                    xAxisViewModel = VectorFactory._buildVector(Math.Cos(outerMiddleAngle.Value),
                        Math.Sin(outerMiddleAngle.Value));
                    double? outerMiddleAngle1 = outerMiddleAngle;
                    double outerFaceAngleUnit = Math.PI / 2;
                    yAxisViewModel = VectorFactory._buildVector(
                        Math.Cos((outerMiddleAngle1 != null
                            ? outerMiddleAngle1.GetValueOrDefault() + outerFaceAngleUnit
                            : default(double?)).Value),
                        Math.Sin((outerMiddleAngle1 != null
                            ? outerMiddleAngle1.GetValueOrDefault() + outerFaceAngleUnit
                            : default(double?)).Value));
                    break;
            }

            // The vectors are swapped before reversal is applied. Reversal therefore follows the x
            // and y axis views, whichever vector now sits in each slot.
            if (drawViewLeaf._getCartesianPlotView()._getSwapAxes())
            {
                var tempVar = xAxisViewModel;
                xAxisViewModel = yAxisViewModel;
                yAxisViewModel = tempVar;
            }

            xAxisViewModel = (_xReversed(drawViewLeaf) ? 1 : 0) != 0 ? xAxisViewModel._reverse() : xAxisViewModel;
            yAxisViewModel = (_yReversed(drawViewLeaf) ? 1 : 0) != 0 ? yAxisViewModel._reverse() : yAxisViewModel;
            return new DirectionPair(xAxisViewModel, yAxisViewModel);
        }

        /// <summary>
        /// Gives the direction pair for a single point. For a donut slice in radial modes, y runs
        /// outward along the slice's middle angle (start + sweep/2) and x is y turned by π/2. Any
        /// other point in a radial mode gets null for both vectors.
        /// </summary>
        public static DirectionPair _PointAutoDirectionBuilder(IPointView pt)
        {
            Vector2D xDir1 = null;
            Vector2D yDir1 = null;
            var mode = pt._getCartesianSeriesView()._getCartesianGroupView()._getCartesianPlotView()._getAxisMode();
            switch (mode)
            {
                case AxisMode.Radial:
                case AxisMode.Polygonal:
                    if (pt is DonutPointView pieSeriesPointView)
                    {
                        double middleAngle = pieSeriesPointView._getStartAngle() +
                                             pieSeriesPointView._getSweepAngle() / 2;
                        yDir1 = VectorFactory._buildVector(Math.Cos(middleAngle),
                            Math.Sin(middleAngle));
                        xDir1 = VectorFactory._buildVector(Math.Cos(middleAngle + Math.PI / 2),
                            Math.Sin(middleAngle + Math.PI / 2));
                    }

                    break;
                default:
                {
                    var result = _getXYDirection(pt._getCartesianSeriesView()._getCartesianGroupView());
                    xDir1 = result.xDir;
                    yDir1 = result.yDir;
                    // A negative point flips y so that y points away from the baseline in the
                    // bar's own direction.
                    if (!pt._isPositive())
                    {
                        yDir1 = yDir1._reverse();
                    }

                    // When the y flip turns the sign of y×x negative, x is flipped as well. This
                    // keeps the pair's orientation the same for positive and negative points.
                    var crossValue = yDir1._cross(xDir1);
                    if (crossValue < 0)
                    {
                        xDir1 = xDir1._reverse();
                    }

                    break;
                }
            }

            return new DirectionPair(xDir1, yDir1);
        }

        /// <summary>
        /// Names the rectangle's corners relative to the two directions. Top means furthest along
        /// yDir and right means furthest along xDir. A null rect returns null.
        /// </summary>
        public static RectAttachmentInfo _getRotateRectangleFromRectAndDir(Vector2D xDir, Vector2D yDir, IRectangle rect)
        {
            if (rect != null)
            {
                var result = new RectAttachmentInfo();
                var pts = new List<Vector2D>
                {
                    VectorFactory._buildVector(rect.left, rect.top),
                    VectorFactory._buildVector(rect.right, rect.top),
                    VectorFactory._buildVector(rect.left, rect.bottom),
                    VectorFactory._buildVector(rect.right, rect.bottom)
                };
                // The comparator b·yDir − a·yDir orders corners by their projection on yDir,
                // largest first under the usual negative-means-first convention. The first two
                // corners are then the top pair and the last two the bottom pair.
                ArrayExtensions.SortWith(pts, new Func<Vector2D, Vector2D, double>((a, b) => b.Dot(yDir) - a.Dot(yDir)));
                result.leftTop = GeometryFactory.buildPoint(pts[1].X, pts[1].Y);
                result.rightTop = GeometryFactory.buildPoint(pts[0].X, pts[0].Y);

                // Within each pair, the corner with the larger xDir projection becomes the right
                // corner; on a tie, pts[1] is taken as right. Example: xDir (1,0), yDir (0,1),
                // rect 0,0 to 10,5. The corners at y=5 sort first, so rightTop is (10,5), leftTop
                // is (0,5) and the bottom pair lies at y=0.
                if (!(pts[0].Dot(xDir) > pts[1].Dot(xDir)))
                {
                    result.rightTop = GeometryFactory.buildPoint(pts[1].X, pts[1].Y);
                    result.leftTop = GeometryFactory.buildPoint(pts[0].X, pts[0].Y);
                }

                if (pts[2].Dot(xDir) > pts[3].Dot(xDir))
                {
                    result.rightBottom = GeometryFactory.buildPoint(pts[2].X, pts[2].Y);
                    result.leftBottom = GeometryFactory.buildPoint(pts[3].X, pts[3].Y);
                }
                else
                {
                    result.rightBottom = GeometryFactory.buildPoint(pts[3].X, pts[3].Y);
                    result.leftBottom = GeometryFactory.buildPoint(pts[2].X, pts[2].Y);
                }
                return result;
            }

            return null;
        }

        /// <summary>
        /// Returns the midpoints of the bottom, left, top and right edges, in that order.
        /// </summary>
        public static List<IPoint2> getRectangleAttachmentPoints(RectCorners rect)
        {
            return new List<IPoint2>
            {
                GeometryFactory.buildPoint((rect.leftBottom.x + rect.rightBottom.x) / 2,
                    (rect.leftBottom.y + rect.rightBottom.y) / 2),
                GeometryFactory.buildPoint((rect.leftBottom.x + rect.leftTop.x) / 2,
                    (rect.leftBottom.y + rect.leftTop.y) / 2),
                GeometryFactory.buildPoint((rect.leftTop.x + rect.rightTop.x) / 2,
                    (rect.leftTop.y + rect.rightTop.y) / 2),
                GeometryFactory.buildPoint((rect.rightTop.x + rect.rightBottom.x) / 2,
                    (rect.rightTop.y + rect.rightBottom.y) / 2)
            };
        }

        /// <summary>
        /// Gives the angle at which the radial origin lies, or null for non-radial modes.
        /// </summary>
        public static double? getRadialOriginAngle(CartesianGroupView drawViewLeaf)
        {
            switch (drawViewLeaf._getAxisMode())
            {
                case AxisMode.Radial:
                case AxisMode.Polygonal:
                    var horizontalAxisView = drawViewLeaf._horizontalAxisView() as IRadialAxisView;

                    // An explicit origin angle on the horizontal radial axis takes priority over
                    // the origin value derived below.
                    if (horizontalAxisView._getOriginAngle() != null)
                    {
                        return horizontalAxisView._getOriginAngle();
                    }

                    var verticalAxisView = drawViewLeaf._verticalAxisView() as IRadialAxisView;
                    IAxisView sav = drawViewLeaf._getCartesianPlotView()._getSwapAxes()
                        ? verticalAxisView
                        : horizontalAxisView;
                    double originValue = 0;
                    // Percentage and stacked groups always use an origin of 0. Other groups use
                    // the configured origin of the swap-selected axis, or 0 when it is unset.
                    if (!drawViewLeaf._isPercentage() && !drawViewLeaf._isStack())
                    {
                        originValue = sav._getDefinition()._option.origin ?? 0;
                    }

                    // The origin value is always mapped through the vertical axis's scale model,
                    // whichever axis supplied it.
                    return verticalAxisView._scaleModel._value(originValue);
                default:
                    return null;
            }
        }
    }
}
