/*
 * Computes chart shapes separated by a gap of width _space. Treemap rectangles are shrunk on their
 * inner edges, and each donut segment gets its two radial sides moved inward by half the gap, so
 * neighbouring segments leave a parallel strip between them. The gap is read once from
 * DonutOptions and is the only state; no method changes it. Donut outlines are built as lists of
 * path commands (move, canvas arc, line, quadratic curve, close) and turned into an IPath by
 * PathBuilder2. _buildDonutSegmentWithSpace chooses a plain or rounded outline, and
 * _buildDonutShapeWithSpaceAndBorderRadius falls back to ShapeBuilder4 and then to a plain donut
 * segment when it gets null. The shape-info and point methods use the same meeting-radius formula
 * as the outline builders.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Implements IDonutGeometry; the only field is readonly, so an instance does not change after
    /// construction.
    /// </summary>
    internal class DonutShapeLayout : IDonutGeometry
    {
        /// <summary>
        /// Gap width. When it is zero, every spacing method below takes its no-gap branch: a null
        /// path, an unchanged rectangle or an unmodified annular sector.
        /// </summary>
        private readonly double _space;
        #region Constructor
        /// <summary>
        /// A null options object gives a zero gap; otherwise options.space is converted to double.
        /// </summary>
        public DonutShapeLayout(DonutOptions options)
        {
            if (options != null)
            {
                _space = Convert.ToDouble(options.space);
            }
            else
            {
                _space = Convert.ToDouble(0);
            }
        }
        #endregion

        #region Utility

        /// <summary>
        /// Returns the gap width read in the constructor.
        /// </summary>
        public double _getSpace()
        {
            return _space;
        }
        #endregion

        #region Treemap shape methods
        /// <summary>
        /// Shrinks a point's layout rectangle by half the gap on each edge that does not lie on the
        /// matching edge of the tree node. Two neighbouring rectangles then end up a full gap
        /// apart, while edges on the node border stay flush. Example: space 6 gives w = 3, and a
        /// rectangle whose left edge alone matches the node has its top moved down 3, its height
        /// cut by 6 and its width cut by 3. With no tree node, the very same pointLayoutRect
        /// reference is returned.
        /// </summary>
        public IRectangle _calcTreeMapPointLayoutRectangleWithSpace(IRectangle pointLayoutRect,
            IRectangle treenodeRect)
        {
            if (treenodeRect != null)
            {
                // All edits go to ret, the value from clone(), never directly to pointLayoutRect.
                var ret = pointLayoutRect.clone();
                var minSpaceofW = Convert.ToDouble(2);
                var x_min = treenodeRect.left;
                var y_min = treenodeRect.top;
                var x_max = treenodeRect.right;
                var y_max = treenodeRect.bottom;

                // Half the gap per side: each shared edge is trimmed from both rectangles next to
                // it, which together give the full _space.
                var w = _space / minSpaceofW;
                // Edges closer than this tolerance count as touching, so tiny floating-point
                // differences along the node border do not open a gap there.
                var threshold = EmbeddedArrays.GetDouble(48);
                if (!_isEquals(pointLayoutRect.left, x_min, threshold))
                {
                    // The left edge moves inward by w and the width shrinks by the same w; the top
                    // block below does the same vertically.
                    ret.width = ret.width - w;
                    ret.left = ret.left + w;
                }
                if (!_isEquals(ret.top, y_min, threshold))
                {
                    ret.height = ret.height - w;
                    ret.top = ret.top + w;
                }
                // For the right and bottom edges only the width or height is cut; the origin is
                // left as it is.
                if (!_isEquals(ret.right, x_max, threshold))
                {
                    ret.width = ret.width - w;
                }
                if (!_isEquals(ret.bottom, y_max, threshold))
                {
                    ret.height = ret.height - w;
                }
                return ret;
            }
            return pointLayoutRect;
        }
        #endregion

        #region Donut

        /// <summary>
        /// Returns null when there is no gap or the sweep reaches HashHelper.TwoPi, because a full
        /// ring has no sides to pull apart. On null, _buildDonutShapeWithSpaceAndBorderRadius moves
        /// on to its other builders.
        /// </summary>
        public IPath _buildDonutSegmentWithSpace(double cx, double cy, double outerR, double innerR,
            double startAngle, double sweepAngle, IBorderRadius borderRadius)
        {
            if (_space == Convert.ToDouble(0) || sweepAngle >= HashHelper.TwoPi)
            {
                return null;
            }
            // A border radius counts only if at least one of its two radius option sets is
            // non-empty. A non-null but empty borderRadius still gets the sharp-cornered outline.
            if (borderRadius != null &&
                (!StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.horizontalRadius) ||
                !StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.verticalRadius)))
            {
                return _getDonutSegmentWithSpaceAndBorderRadius(cx, cy, outerR, innerR,
                    startAngle, sweepAngle, borderRadius);
            }
            return _getDonutSegmentWithSpace(cx, cy, outerR, innerR, startAngle, sweepAngle);
        }


        /// <summary>
        /// Builds the same angular slice for two radius bands, with the same start angle, sweep and
        /// border radius, and joins them into one path. Each band goes through
        /// _buildDonutShapeWithSpaceAndBorderRadius, so each has the same fallback chain.
        /// </summary>
        public IPath _buildDonutSegmentRingWithSpace(double cx, double cy, double firstOuterR, double firstInnerR,
            double secondOuterR, double secondInnerR, double startAngle, double sweepAngle, IBorderRadius borderRadius)
        {
            var path1 = _buildDonutShapeWithSpaceAndBorderRadius(cx, cy, firstOuterR, firstInnerR, startAngle, sweepAngle, borderRadius);
            var path2 = _buildDonutShapeWithSpaceAndBorderRadius(cx, cy, secondOuterR, secondInnerR, startAngle, sweepAngle, borderRadius);
            var path1Exp = PathCommandUtil._getPathExpression(path1, false);
            var path2Exp = PathCommandUtil._getPathExpression(path2, false);
            // The concatenated expression of both outlines is parsed back into a single IPath.
            var result = PathBuilder2._defaultPathBuilder._buildPathFromExpression(path1Exp + path2Exp);
            return result;
        }

        /// <summary>
        /// Inverse of _calculateDonutShapeInfoAfterSpace. Both nonzero radii grow by the meeting
        /// radius, and the centre moves that far back from the slice along its bisector. Applying
        /// AfterSpace to the result with the same sweep gives back cx, cy, outerR and innerR.
        /// Example: space 10 and sweep π/3 give tmp 10, so radii 100/50 become 110/60.
        /// </summary>
        public IDonutShape _calculateDonutShapeInfoBeforeSpace(double cx, double cy, double outerR, double innerR,
            double startAngle, double sweepAngle)
        {
            // A zero sweep must leave here, before the division by sin(sweep/2) below. A zero gap
            // or a full ring keeps the input geometry unchanged.
            if (_space == Convert.ToDouble(0) || sweepAngle == Convert.ToDouble(0) || sweepAngle >= HashHelper.TwoPi)
            {
                var noSideSpaceShapeInfo = new AnnularSector(GeometryFactory.buildPoint(cx, cy),
                        outerR, innerR, startAngle, sweepAngle);
                return noSideSpaceShapeInfo;
            }

            // tmp is the meeting radius: the distance from the centre to where the two sides, each
            // pulled inward by space/2, cross on the bisector. It equals space/2 divided by the
            // sine of half the sweep.
            var tmp = _space / Convert.ToDouble(2) / MathHelper.sin(sweepAngle / Convert.ToDouble(2));
            var newOuterR = outerR + tmp;
            // An inner radius of zero stays zero, so a pie slice stays a pie slice.
            var newInnerR = innerR == Convert.ToDouble(0) ? Convert.ToDouble(0) : innerR + tmp;
            var newStartAngle = startAngle;
            var newSweepAngle = sweepAngle;
            // Adding PI points the offset opposite to the middle direction of the slice.
            var x = cx + tmp * MathHelper.cos(startAngle + sweepAngle / 2 + MathHelper.PI);
            var y = cy + tmp * MathHelper.sin(startAngle + sweepAngle / 2 + MathHelper.PI);
            var shapeInfo = new AnnularSector(GeometryFactory.buildPoint(x, y),
                newOuterR, newInnerR, newStartAngle, newSweepAngle);
            return shapeInfo;
        }

        /// <summary>
        /// Describes the spaced segment as an annular sector centred where its two moved sides
        /// meet. The centre moves tmp along the bisector, and both nonzero radii shrink by tmp,
        /// while start angle and sweep stay the same. Example: outerR 100, innerR 50, space 10 and
        /// sweep π/3 give tmp 10, radii 90 and 40, and a centre 10 units out along the slice's
        /// middle direction.
        /// </summary>
        public IDonutShape _calculateDonutShapeInfoAfterSpace(double cx, double cy, double outerR, double innerR,
            double startAngle, double sweepAngle)
        {
            if (_space == Convert.ToDouble(0) || sweepAngle == Convert.ToDouble(0) || sweepAngle >= HashHelper.TwoPi)
            {
                var noSideSpaceShapeInfo = new AnnularSector(GeometryFactory.buildPoint(cx, cy),
                        outerR, innerR, startAngle, sweepAngle);
                return noSideSpaceShapeInfo;
            }
            var tmp = _space / Convert.ToDouble(2) / MathHelper.sin(sweepAngle / Convert.ToDouble(2));
            var newOuterR = outerR - tmp;
            var newInnerR = innerR == Convert.ToDouble(0) ? Convert.ToDouble(0) : innerR - tmp;
            var newStartAngle = startAngle;
            var newSweepAngle = sweepAngle;
            var x = cx + tmp * MathHelper.cos(startAngle + sweepAngle / 2);
            var y = cy + tmp * MathHelper.sin(startAngle + sweepAngle / 2);
            var shapeInfo = new AnnularSector(GeometryFactory.buildPoint(x, y),
                newOuterR, newInnerR, newStartAngle, newSweepAngle);
            return shapeInfo;
        }

        /// <summary>
        /// Maps a point given by angle and radius in the unspaced segment onto the spaced outline.
        /// Returns null when there is no gap, the shape is invalid, the sweep reaches
        /// HashHelper.TwoPi, or outerR does not exceed the meeting radius.
        /// </summary>
        public IPoint2 _getPointCoordOnDonutShapeWithSpace(double angle, double radius, double cx, double cy,
            double outerR, double innerR, double startAngle, double sweepAngle)
        {
            if (_space != Convert.ToDouble(0) && !_isDonutShapeInvalid(cx, cy, outerR, innerR, startAngle, sweepAngle)
                && sweepAngle < HashHelper.TwoPi)
            {
                var curveR = _space / Convert.ToDouble(2) / MathHelper.sin(sweepAngle / Convert.ToDouble(2));
                if (!(outerR > curveR))
                {
                    return null;
                }
                double r;
                // lengthRatio places radius between the inner and outer radius: 0 at innerR and 1
                // at outerR.
                var lengthRatio = (radius - innerR) / (outerR - innerR);
                // When the inner ring survives the gap, this formula gives back radius itself.
                // Otherwise the band is remapped to run from the meeting radius out to outerR.
                // Example: innerR 0, outerR 100, curveR 10 and radius 50 give a ratio of 0.5 and r
                // = 10 + 90 × 0.5 = 55.
                if (innerR > curveR)
                {
                    r = innerR + (outerR - innerR) * lengthRatio;
                }
                else
                {
                    r = curveR + (outerR - curveR) * lengthRatio;
                }
                // Only an angle exactly equal to the start or end edge is moved inward onto the
                // moved side at radius r; any other angle is used unchanged.
                var sideStartAngle = _getSideStartAngle(curveR, r, sweepAngle);
                var curveAngle = angle;
                if (angle == startAngle)
                {
                    curveAngle = startAngle + sideStartAngle;
                }
                else if (angle == startAngle + sweepAngle)
                {
                    curveAngle = startAngle + sweepAngle - sideStartAngle;
                }

                var tx = cx + r * MathHelper.cos(curveAngle);
                var ty = cy + r * MathHelper.sin(curveAngle);
                var point = GeometryFactory.buildPoint(tx, ty);
                return point;
            }
            return null;
        }
        #endregion
        #region Shape utility on donut
        /// <summary>
        /// The shape is invalid if any input is NaN, the outer radius is not positive, the inner
        /// radius is negative or the sweep is exactly zero. Infinities and an innerR above outerR
        /// are not rejected here.
        /// </summary>
        private bool _isDonutShapeInvalid(double cx, double cy, double outerR, double innerR,
            double startAngle, double sweepAngle)
        {
            if (!double.IsNaN(cx) &&
                !double.IsNaN(cy) &&
                !double.IsNaN(outerR) &&
                !double.IsNaN(innerR) &&
                !double.IsNaN(startAngle) &&
                !double.IsNaN(sweepAngle) &&
                outerR > Convert.ToDouble(0) &&
                !(innerR < Convert.ToDouble(0)) &&
                sweepAngle != Convert.ToDouble(0))
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Strict comparison: a difference exactly equal to threshold does not count as equal.
        /// </summary>
        private bool _isEquals(double x, double y, double threshold)
        {
            return Math.Abs(x - y) < threshold;
        }

        /// <summary>
        /// Angular offset from the original radial edge to where that edge, moved inward by
        /// space/2, crosses the circle of radius r. It comes from the law of sines in the triangle
        /// of centre, meeting point and crossing point. Since curveR·sin(π − sweep/2) equals
        /// space/2, this is asin(space/2 / r). With space 10 and r 20 that is asin(0.25) ≈ 0.253
        /// rad, and at r = curveR it equals sweep/2, the bisector.
        /// </summary>
        private double _getSideStartAngle(double curveR, double r, double sweepAngle)
        {
            return MathHelper.asin(curveR * MathHelper.sin(MathHelper.PI - sweepAngle / 2) / r);
        }

        /// <summary>
        /// Draws the spaced outline with sharp corners. It moves to the start of the shortened
        /// outer arc and sweeps that arc. It then runs a line down the end side to the inner arc,
        /// or to the meeting point when there is no inner ring, sweeps the inner arc backwards, and
        /// closes along the start side. An invalid shape, or an outer radius not above the meeting
        /// radius, yields a path built from an empty command list rather than null.
        /// </summary>
        private IPath _getDonutSegmentWithSpace
            (double cx, double cy, double outerR, double innerR, double startAngle, double sweepAngle)
        {
            var processPath
                = PathCommandBuilder._defaultPathCommandBuilder;
            var commands = new List<IPathCommand>();

            if (!_isDonutShapeInvalid(cx, cy, outerR, innerR, startAngle, sweepAngle))
            {
                var curveR = _space / Convert.ToDouble(2) / MathHelper.sin(sweepAngle / Convert.ToDouble(2));
                if (outerR > curveR)
                {
                    // The inner arc is drawn only when innerR lies beyond the meeting radius.
                    // Otherwise the two sides meet before reaching it, and the segment ends in a
                    // sharp tip at the meeting point.
                    var isExistInnerRSideRing = innerR > Convert.ToDouble(0) && innerR > curveR;
                    var outerRSideStartAngle = _getSideStartAngle(curveR, outerR, sweepAngle);
                    // Worked values for outerR 100, innerR 50, space 10 and sweep π/3: curveR is
                    // 10, the outer offset is asin(0.05) ≈ 0.050 rad and the inner offset is
                    // asin(0.1) ≈ 0.100 rad. The outer arc therefore spans about 0.947 rad and the
                    // inner arc about 0.847 rad.
                    var innerRSideStartAngle = isExistInnerRSideRing ? _getSideStartAngle(curveR, innerR, sweepAngle) : Convert.ToDouble(0);

                    // outer arc, shortened by the side angle at both ends
                    var outerArcStartAngle = startAngle + outerRSideStartAngle;
                    var outerArcSweepAngle = sweepAngle - outerRSideStartAngle * Convert.ToDouble(2);

                    // inner arc, shortened by the side angle at both ends
                    var innerArcStartAngle = startAngle + innerRSideStartAngle;
                    var innerArcSweepAngle = sweepAngle - innerRSideStartAngle * Convert.ToDouble(2);

                    // point where both sides meet when there is no inner ring
                    var curveCenterX = cx + curveR * MathHelper.cos(startAngle + sweepAngle / Convert.ToDouble(2));
                    var curveCenterY = cy + curveR * MathHelper.sin(startAngle + sweepAngle / Convert.ToDouble(2));

                    var outerArcStartX = cx + outerR * MathHelper.cos(outerArcStartAngle);
                    var outerArcStartY = cy + outerR * MathHelper.sin(outerArcStartAngle);

                    // innerArcStartAngle + innerArcSweepAngle is the end-side angle on the inner
                    // circle, so the line from the outer arc's end follows the end side.
                    var innerArcEndX = isExistInnerRSideRing
                        ? cx + innerR * MathHelper.cos(innerArcStartAngle + innerArcSweepAngle)
                        : curveCenterX;
                    var innerArcEndY = isExistInnerRSideRing
                        ? cy + innerR * MathHelper.sin(innerArcStartAngle + innerArcSweepAngle)
                        : curveCenterY;

                    commands.Add(processPath._buildMoveToPathCommand(outerArcStartX, outerArcStartY, false));
                    commands.Add(processPath._buildCanvasArcToPathCommand(outerR, outerR, 0, cx, cy,
                        outerArcStartAngle, outerArcSweepAngle, outerArcSweepAngle < 0 ? 1 : 0));
                    commands.Add(processPath._buildLineToPathCommand(innerArcEndX, innerArcEndY, false));

                    if (isExistInnerRSideRing)
                    {
                        // The inner arc starts at the end side and runs back with the negated
                        // sweep, so the outline keeps one direction of travel and reaches the
                        // start side last.
                        commands.Add(processPath._buildCanvasArcToPathCommand(innerR, innerR, 0, cx, cy,
                            innerArcStartAngle + innerArcSweepAngle, -innerArcSweepAngle, -innerArcSweepAngle < 0 ? 1 : 0));
                    }

                    // Closing draws the start side from the inner arc's end, or the meeting point,
                    // back to the outer arc's start.
                    commands.Add(processPath._buildClosePathCommand());
                }
            }

            return PathBuilder2._defaultPathBuilder._buildPath(commands);
        }

        /// <summary>
        /// Draws the same outline as the sharp version but replaces each of the four corners by a
        /// quadratic curve. Corner sizes come from the border radius options, scaled by
        /// BorderRadiusHelper against the radial length and the arc lengths. Returns null when any
        /// of those lengths is zero, which sends _buildDonutShapeWithSpaceAndBorderRadius on to
        /// ShapeBuilder4.
        /// </summary>
        private IPath _getDonutSegmentWithSpaceAndBorderRadius(double cx, double cy, double outerR, double innerR,
            double startAngle, double sweepAngle, IBorderRadius borderRadius)
        {
            var processPath = PathCommandBuilder._defaultPathCommandBuilder;
            var commands = new List<IPathCommand>();

            if (!_isDonutShapeInvalid(cx, cy, outerR, innerR, startAngle, sweepAngle))
            {
                var curveR = _space / Convert.ToDouble(2) / MathHelper.sin(sweepAngle / Convert.ToDouble(2));
                if (outerR > curveR)
                {
                    var isExistInnerRSideRing = innerR > Convert.ToDouble(0) && innerR > curveR;

                    var outerRSideStartAngle = _getSideStartAngle(curveR, outerR, sweepAngle);
                    var innerRSideStartAngle = isExistInnerRSideRing ? _getSideStartAngle(curveR, innerR, sweepAngle) : Convert.ToDouble(0);

                    // Radial length is the side length shared by the corners. For a pie slice it
                    // is measured from the meeting radius; for any nonzero innerR it is measured
                    // from innerR, even when innerR is inside the meeting radius.
                    var radialLength = innerR == Convert.ToDouble(0) ? outerR - curveR : outerR - innerR;
                    var outerArcLength = outerR * (sweepAngle - Convert.ToDouble(2) * _getSideStartAngle(curveR, outerR, sweepAngle));
                    // Without an inner ring, the inner corners are sized against the outer arc
                    // length.
                    var innerArcLength = isExistInnerRSideRing
                        ? innerR * (sweepAngle - Convert.ToDouble(2) * _getSideStartAngle(curveR, innerR, sweepAngle))
                        : outerArcLength;
                    if (radialLength == Convert.ToDouble(0) || outerArcLength == Convert.ToDouble(0) ||
                        innerArcLength == Convert.ToDouble(0))
                    {
                        return null;
                    }

                    // Outer corners use the weight computed against the outer arc, and inner
                    // corners use the one computed against the inner arc.
                    var outerRadiusWeight =
                        BorderRadiusHelper._ratioOfConvertPercentageToPixel(borderRadius, radialLength, outerArcLength);
                    var innerRadiusWeight =
                        BorderRadiusHelper._ratioOfConvertPercentageToPixel(borderRadius, radialLength, innerArcLength);
                    // Null-conditional reads: a missing horizontal or vertical set leaves its four
                    // corner values null, and they are passed to BorderRadiusHelper as such.
                    var topLeftBorderRadiusH = borderRadius.horizontalRadius?.topLeft;
                    var topRightBorderRadiusH = borderRadius.horizontalRadius?.topRight;
                    var bottomLeftBorderRadiusH = borderRadius.horizontalRadius?.bottomLeft;
                    var bottomRightBorderRadiusH = borderRadius.horizontalRadius?.bottomRight;
                    var topLeftBorderRadiusV = borderRadius.verticalRadius?.topLeft;
                    var topRightBorderRadiusV = borderRadius.verticalRadius?.topRight;
                    var bottomLeftBorderRadiusV = borderRadius.verticalRadius?.bottomLeft;
                    var bottomRightBorderRadiusV = borderRadius.verticalRadius?.bottomRight;

                    // Corners map to the segment as follows. topLeft is the end side at the outer
                    // ring, topRight the end side at the inner ring, bottomRight the start side at
                    // the inner ring, and bottomLeft the start side at the outer ring. Horizontal
                    // values are measured along the side, vertical values along the arc.
                    var cssHorizontalBorderRadiusTopLeftValue =
                        BorderRadiusHelper._getCssPixelValueWithRatio(topLeftBorderRadiusH, radialLength,
                            outerRadiusWeight);
                    var cssVerticalBorderRadiusTopLeftValue =
                        BorderRadiusHelper._getCssPixelValueWithRatio(topLeftBorderRadiusV, outerArcLength,
                            outerRadiusWeight);

                    var cssHorizontalBorderRadiusTopRightValue =
                        BorderRadiusHelper._getCssPixelValueWithRatio(topRightBorderRadiusH, radialLength,
                            innerRadiusWeight);
                    var cssVerticalBorderRadiusTopRightValue =
                        BorderRadiusHelper._getCssPixelValueWithRatio(topRightBorderRadiusV, innerArcLength,
                            innerRadiusWeight);

                    var cssHorizontalBorderRadiusBottomRightValue =
                        BorderRadiusHelper._getCssPixelValueWithRatio(bottomRightBorderRadiusH, radialLength,
                            innerRadiusWeight);
                    var cssVerticalBorderRadiusBottomRightValue =
                        BorderRadiusHelper._getCssPixelValueWithRatio(bottomRightBorderRadiusV, innerArcLength,
                            innerRadiusWeight);

                    var cssHorizontalBorderRadiusBottomLeftValue =
                        BorderRadiusHelper._getCssPixelValueWithRatio(bottomLeftBorderRadiusH, radialLength,
                            outerRadiusWeight);
                    var cssVerticalBorderRadiusBottomLeftValue =
                        BorderRadiusHelper._getCssPixelValueWithRatio(bottomLeftBorderRadiusV, outerArcLength,
                            outerRadiusWeight);

                    // Vertical values are arc lengths, so dividing by the radius turns them into
                    // angles that pull each arc end back from its side. A value of 10 on outerR
                    // 100 trims 0.1 rad. Without an inner ring, the inner angles are divided by
                    // outerR, but their points are then replaced by the meeting point.
                    var outerArcEndAngle = startAngle + sweepAngle - outerRSideStartAngle
                                           - cssVerticalBorderRadiusTopLeftValue / outerR;
                    var innerArcStartAngle = isExistInnerRSideRing
                        ? startAngle + sweepAngle - innerRSideStartAngle - cssVerticalBorderRadiusTopRightValue / innerR
                        : startAngle + sweepAngle - innerRSideStartAngle - cssVerticalBorderRadiusTopRightValue / outerR;
                    var outerArcStartAngle = startAngle + outerRSideStartAngle
                                             + cssVerticalBorderRadiusBottomLeftValue / outerR;
                    var innerArcEndAngle = isExistInnerRSideRing
                        ? startAngle + innerRSideStartAngle + cssVerticalBorderRadiusBottomRightValue / innerR
                        : startAngle + innerRSideStartAngle + cssVerticalBorderRadiusBottomRightValue / outerR;

                    // point where both sides meet when there is no inner ring
                    var curveCenterX = cx + curveR * MathHelper.cos(startAngle + sweepAngle / Convert.ToDouble(2));
                    var curveCenterY = cy + curveR * MathHelper.sin(startAngle + sweepAngle / Convert.ToDouble(2));

                    // end side, near the outer ring
                    var endSideOuterR = outerR - cssHorizontalBorderRadiusTopLeftValue;
                    var endSideOuterAngle = startAngle + sweepAngle - _getSideStartAngle(curveR, endSideOuterR, sweepAngle);
                    var endSideOuterX = cx + endSideOuterR * MathHelper.cos(endSideOuterAngle);
                    var endSideOuterY = cy + endSideOuterR * MathHelper.sin(endSideOuterAngle);

                    commands.Add(processPath._buildMoveToPathCommand(endSideOuterX, endSideOuterY, false));

                    // end side, near the inner ring
                    var endSideInnerR = innerR + cssHorizontalBorderRadiusTopRightValue;
                    // Without an inner ring, these coordinates are replaced by the meeting point,
                    // so the end side runs straight to the tip.
                    var endSideInnerAngle = startAngle + sweepAngle - _getSideStartAngle(curveR, endSideInnerR, sweepAngle);
                    var endSideInnerX = isExistInnerRSideRing
                        ? cx + endSideInnerR * MathHelper.cos(endSideInnerAngle)
                        : curveCenterX;
                    var endSideInnerY = isExistInnerRSideRing
                        ? cy + endSideInnerR * MathHelper.sin(endSideInnerAngle)
                        : curveCenterY;

                    commands.Add(processPath._buildLineToPathCommand(endSideInnerX, endSideInnerY, false));

                    // rounded corner between end side and inner ring
                    var endCornerInnerAngle = startAngle + sweepAngle - innerRSideStartAngle;
                    var endCornerInnerX = isExistInnerRSideRing
                        ? cx + innerR * MathHelper.cos(endCornerInnerAngle)
                        : curveCenterX;
                    var endCornerInnerY = isExistInnerRSideRing
                        ? cy + innerR * MathHelper.sin(endCornerInnerAngle)
                        : curveCenterY;
                    var innerArcStartX = isExistInnerRSideRing
                        ? cx + innerR * MathHelper.cos(innerArcStartAngle)
                        : curveCenterX;
                    var innerArcStartY = isExistInnerRSideRing
                        ? cy + innerR * MathHelper.sin(innerArcStartAngle)
                        : curveCenterY;

                    // Each corner is a quadratic curve whose control point is the unrounded corner
                    // on the circle; it joins the trimmed side to the trimmed arc. For a pie slice
                    // all three points are the meeting point, so the curve collapses there.
                    commands.Add(processPath._buildQuadraticCurveToPathCommand(endCornerInnerX, endCornerInnerY,
                        innerArcStartX, innerArcStartY, false));

                    if (isExistInnerRSideRing)
                    {
                        // The inner arc runs from the end-side trim to the start-side trim. The
                        // flag argument becomes 1 when innerArcEndAngle is below
                        // innerArcStartAngle.
                        var innerArcSweepAngle = innerArcEndAngle - innerArcStartAngle;
                        commands.Add(processPath._buildCanvasArcToPathCommand(innerR, innerR, 0, cx, cy,
                            innerArcStartAngle, innerArcSweepAngle, innerArcSweepAngle < 0 ? 1 : 0));
                    }

                    // rounded corner between inner ring and start side
                    var startCornerInnerAngle = startAngle + innerRSideStartAngle;
                    var startCornerInnerX = isExistInnerRSideRing
                        ? cx + innerR * MathHelper.cos(startCornerInnerAngle)
                        : curveCenterX;
                    var startCornerInnerY = isExistInnerRSideRing
                        ? cy + innerR * MathHelper.sin(startCornerInnerAngle)
                        : curveCenterY;
                    // The start side near the inner ring lies one horizontal bottomRight value out
                    // from innerR, mirroring the end side.
                    var startSideInnerR = innerR + cssHorizontalBorderRadiusBottomRightValue;
                    var startSideInnerAngle = startAngle + _getSideStartAngle(curveR, startSideInnerR, sweepAngle);
                    var startSideInnerX = isExistInnerRSideRing
                        ? cx + startSideInnerR * MathHelper.cos(startSideInnerAngle)
                        : curveCenterX;
                    var startSideInnerY = isExistInnerRSideRing
                        ? cy + startSideInnerR * MathHelper.sin(startSideInnerAngle)
                        : curveCenterY;

                    commands.Add(processPath._buildQuadraticCurveToPathCommand(startCornerInnerX, startCornerInnerY,
                        startSideInnerX, startSideInnerY, false));

                    // start side, near the outer ring
                    var startSideOuterR = outerR - cssHorizontalBorderRadiusBottomLeftValue;
                    var startSideOuterAngle = startAngle + _getSideStartAngle(curveR, startSideOuterR, sweepAngle);
                    var startSideOuterX = cx + startSideOuterR * MathHelper.cos(startSideOuterAngle);
                    var startSideOuterY = cy + startSideOuterR * MathHelper.sin(startSideOuterAngle);

                    // Straight start side toward the outer ring.
                    commands.Add(processPath._buildLineToPathCommand(startSideOuterX, startSideOuterY, false));

                    // rounded corner between start side and outer ring
                    var startCornerOuterAngle = startAngle + outerRSideStartAngle;
                    var startCornerOuterX = cx + outerR * MathHelper.cos(startCornerOuterAngle);
                    var startCornerOuterY = cy + outerR * MathHelper.sin(startCornerOuterAngle);
                    var outerArcStartX = cx + outerR * MathHelper.cos(outerArcStartAngle);
                    var outerArcStartY = cy + outerR * MathHelper.sin(outerArcStartAngle);

                    commands.Add(processPath._buildQuadraticCurveToPathCommand(startCornerOuterX, startCornerOuterY,
                        outerArcStartX, outerArcStartY, false));

                    // The outer arc runs from the start-side trim to the end-side trim.
                    var outerArcSweepAngle = outerArcEndAngle - outerArcStartAngle;
                    commands.Add(processPath._buildCanvasArcToPathCommand(outerR, outerR, 0, cx, cy,
                        outerArcStartAngle, outerArcSweepAngle, outerArcSweepAngle < 0 ? 1 : 0));

                    // rounded corner between outer ring and end side
                    var endCornerOuterAngle = startAngle + sweepAngle - outerRSideStartAngle;
                    var endCornerOuterX = cx + outerR * MathHelper.cos(endCornerOuterAngle);
                    var endCornerOuterY = cy + outerR * MathHelper.sin(endCornerOuterAngle);

                    // The last corner ends exactly at the move-to point, so the closing command
                    // adds only a zero-length segment.
                    commands.Add(processPath._buildQuadraticCurveToPathCommand(endCornerOuterX, endCornerOuterY,
                        endSideOuterX, endSideOuterY, false));

                    commands.Add(processPath._buildClosePathCommand());
                }
            }
            return PathBuilder2._defaultPathBuilder._buildPath(commands);
        }
        #endregion


        /// <summary>
        /// Fallback chain. It tries the spaced outline first, then ShapeBuilder4's rounded segment
        /// when spacing does not apply or the rounded spaced outline is null. If that is also null,
        /// it uses PathBuilder2's plain donut segment.
        /// </summary>
        private IPath _buildDonutShapeWithSpaceAndBorderRadius(double cx, double cy, double outerR, double innerR,
            double startAngle, double sweepAngle, IBorderRadius borderRadius)
        {
            var path = _buildDonutSegmentWithSpace(cx, cy, outerR, innerR, startAngle, sweepAngle, borderRadius);
            if (path == null)
            {
                path = ShapeBuilder4._buildDonutSegmentWithBorderRadius(cx, cy, outerR, innerR, startAngle, sweepAngle, borderRadius);
            }

            if (path == null)
            {
                path = PathBuilder2._defaultPathBuilder._buildDonutSegment(cx, cy, outerR, innerR, startAngle, sweepAngle);
            }

            return path;
        }
    }
}
