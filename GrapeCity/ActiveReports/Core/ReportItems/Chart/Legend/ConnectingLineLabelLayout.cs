/*
 * Places data labels for donut sectors of a BarPlotView at the end of a three-point connecting
 * line. The first point is on the sector's arc, the bend point lies beyond the largest radius, and
 * a horizontal segment leads to the end. _layoutDataLabelViewList keeps only DataLabelView5
 * labels. LayoutVertical builds each line and an initial rectangle. AdjustHorizontal splits the
 * labels by side, and AdjustGroup stacks each side inside the plot rectangle, then FitToEllipse
 * pulls bend points back toward the circle. UpdateLabelPosition finally re-anchors every rectangle
 * off its line. Center, radius and segment lengths are captured once in the constructor and shared
 * by every step.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ConnectingLineLabelLayout : IDataLabelLayoutList
    {

        /// <summary>
        /// Length of the radial segment added to _radius to place every bend point.
        /// </summary>
        private readonly double _lineLength;
        /// <summary>
        /// Length of the horizontal segment from the bend point to the line end.
        /// </summary>
        private readonly double _lineLength2;
        /// <summary>
        /// Distance that UpdateLabelPosition keeps between the line's last point and the label.
        /// </summary>
        private readonly double _distanceToLine;
        /// <summary>
        /// Plot center used for side tests, bend points and the upper/lower split; when null,
        /// layout does nothing.
        /// </summary>
        private readonly IPoint2 _center;
        /// <summary>
        /// Outer radius from GetMaxRadius, shared by all bend points so they sit on one circle
        /// whatever each sector's own radius.
        /// </summary>
        private readonly double _radius;
        private readonly BarPlotView _plotView;
        /// <summary>
        /// Missing connecting line style lengths fall back through HashHelper._toNonNullNumber to a
        /// constant from EmbeddedArrays, so both segment lengths are always set.
        /// </summary>
        public ConnectingLineLabelLayout(BarPlotView plotView, DataLabelOptions options)
        {
            double? length, length2;

            length = (options.connectingLineStyle == null) ? null : options.connectingLineStyle.length;
            length2 = (options.connectingLineStyle == null) ? null : options.connectingLineStyle.length2;
            _distanceToLine = options.distanceToConnectingLine;

            _plotView = plotView;

            _lineLength2 = HashHelper._toNonNullNumber(length2, EmbeddedArrays.GetDouble(89));
            _radius = GetMaxRadius(plotView);
            _lineLength = HashHelper._toNonNullNumber(length, EmbeddedArrays.GetDouble(89));
            _center = plotView._getCenter();
        }
        /// <summary>
        /// A point counts as right side when it is at or right of the center, or left of it by less
        /// than an EmbeddedArrays threshold, so points almost straight above or below the center
        /// group with the right side.
        /// </summary>
        private bool IsRightSide(IPoint2 point)
        {
            if (point.x >= _center.x || _center.x - point.x < EmbeddedArrays.GetDouble(48))
                return EmbeddedArrays.GetInt(1) != 0;
            return EmbeddedArrays.GetInt(0) != 0;
        }

        /// <summary>
        /// With a point space policy, only the first cartesian point view is read, and it is cast
        /// to DonutPointView; otherwise every DonutPointView radius is folded with MathHelper.huv,
        /// starting from a constant, and other view types are skipped.
        /// </summary>
        private double GetMaxRadius(BarPlotView plotView)
        {
            double radius = EmbeddedArrays.GetDouble(0);
            if (plotView._getPointSpacePolicy() != null)
            {
                radius = ((plotView._getCartesianPointViews()[EmbeddedArrays.GetInt(0)]) as DonutPointView)._getRadius();
            }
            else
            {
                foreach (IPointView pointView in plotView._getCartesianPointViews())
                {
                    if (pointView is DonutPointView)
                    {
                        DonutPointView pieSectorDP = (pointView as DonutPointView);
                        radius = MathHelper.huv(radius, pieSectorDP._getRadius());
                    }
                }
            }
            return radius;
        }
        /// <summary>
        /// The vertical pass must run first because AdjustHorizontal reads the linePoints and
        /// rectangles it sets; UpdateLabelPosition then overwrites every rectangle from the final
        /// line points.
        /// </summary>
        public void _layoutDataLabelViewList(IChartRenderer renderer, List<ILabelView> labelViews, IRenderContext context)
        {
            if (_center == null)
                return;
            List<DataLabelView5> lineDataLabelViewList =
                GetConnectingLineLabels(labelViews);
            #region two step layout
            //Y direction
            LayoutVertical(renderer, context, lineDataLabelViewList);
            //X direction
            AdjustHorizontal(renderer, context, lineDataLabelViewList);
            #endregion

            #region connecting line information
            foreach (DataLabelView5 lineDataLabelView in lineDataLabelViewList)
            {
                UpdateLabelPosition(lineDataLabelView);
            }
            #endregion
        }
        #region calculate connecting line layout information
        /// <summary>
        /// Labels of any other ILabelView type are skipped, so they are never positioned here.
        /// </summary>
        private List<DataLabelView5> GetConnectingLineLabels(List<ILabelView> labelViews)
        {
            List<DataLabelView5> result = new List<DataLabelView5>();

            foreach (ILabelView labelView in labelViews)
            {
                if (labelView is DataLabelView5)
                {
                    result.Add(labelView as DataLabelView5);
                }
            }

            return result;
        }
        /// <summary>
        /// Needs the three linePoints from CalculateLinePoints. The anchor is pushed out by
        /// _distanceToLine along the horizontal segment when it has length. Otherwise it is pushed
        /// sideways from the bend point, outward by side. When both segments are zero length, it is
        /// pushed along the ray from the sector center through the start point.
        /// </summary>
        private void UpdateLabelPosition(DataLabelView5 label)
        {
            List<IPoint2> points = label.linePoints;

            double firstSegment = GeometryHelper2.DisPointToPoint(points[EmbeddedArrays.GetInt(0)], points[EmbeddedArrays.GetInt(1)]);
            IRectangle rectangle = label._getRectangle();
            double secondSegment = GeometryHelper2.DisPointToPoint(points[EmbeddedArrays.GetInt(1)], points[EmbeddedArrays.GetInt(2)]);

            Vector2D endPoint;
            if (secondSegment != EmbeddedArrays.GetDouble(0))
            {
                Vector2D direction = VectorFactory._buildVectorByTwoPoints(points[EmbeddedArrays.GetInt(1)].x, points[EmbeddedArrays.GetInt(1)].y,
                    points[EmbeddedArrays.GetInt(2)].x, points[EmbeddedArrays.GetInt(2)].y);
                endPoint = PointCalculator._endPoint(points[EmbeddedArrays.GetInt(2)].x, points[EmbeddedArrays.GetInt(2)].y, direction, this._distanceToLine);
            }
            else if (firstSegment != EmbeddedArrays.GetDouble(0))
            {
                Vector2D direction;
                if (this.IsRightSide(points[EmbeddedArrays.GetInt(1)]))
                    direction = VectorFactory._buildVector(EmbeddedArrays.GetDouble(1), EmbeddedArrays.GetDouble(0));
                else
                    direction = VectorFactory._buildVector(EmbeddedArrays.GetDouble(25), EmbeddedArrays.GetDouble(0));

                endPoint = PointCalculator._endPoint(points[EmbeddedArrays.GetInt(1)].x, points[EmbeddedArrays.GetInt(1)].y, direction, this._distanceToLine);
            }
            else
            {
                IPoint2 center = label._radialBarPointView()._getCenter();
                Vector2D direction = VectorFactory._buildVectorByTwoPoints(center.x, center.y, points[EmbeddedArrays.GetInt(0)].x, points[EmbeddedArrays.GetInt(0)].y);
                endPoint = PointCalculator._endPoint(points[EmbeddedArrays.GetInt(0)].x, points[EmbeddedArrays.GetInt(0)].y, direction, this._distanceToLine);
            }
            // Right-side labels start at the anchor and left-side labels end at it, so text always
            // extends away from the chart.
            rectangle.left = ((this.IsRightSide(points[EmbeddedArrays.GetInt(0)]))) ?
                endPoint.X :
                endPoint.X - rectangle.width;
            rectangle.top = endPoint.Y - (rectangle.height / EmbeddedArrays.GetDouble(24));
        }
        #endregion

        #region The first step to find the y value
        /// <summary>
        /// Each label gets its line before PlaceLabel, because PlaceLabel positions the rectangle
        /// from the line's last point.
        /// </summary>
        private void LayoutVertical(IChartRenderer renderer, IRenderContext context, List<DataLabelView5> labels)
        {
            foreach (DataLabelView5 label in labels)
            {
                CalculateLinePoints(label, label._radialBarPointView());
                PlaceLabel(renderer, context, label);
            }
        }
        /// <summary>
        /// startPoint uses the sector's own shape center and radius, but bendPoint uses the plot
        /// _center and _radius + _lineLength at the same angle. The bend therefore lies on a shared
        /// circle outside every sector. The angle is offset from the sector's start by a share of
        /// its sweep.
        /// </summary>
        private void CalculateLinePoints(DataLabelView5 label, DonutPointView pointView)
        {
            IDonutShape shape = pointView._calculateDonutShapeInfo(
                pointView._getCenter().x, pointView._getCenter().y, pointView._getRadius(), pointView._getInnerRadius(),
                pointView._getStartAngle(), pointView._getSweepAngle());

            IPoint2 center;
            double angle;
            double radius;
            IPoint2 startPoint;
            IPoint2 bendPoint;

            center = shape.center;
            angle = shape.startAngle + shape.sweepAngle / EmbeddedArrays.GetDouble(24);
            radius = shape.radius;
            startPoint = GeometryFactory.buildPoint(center.x + MathHelper.cos(angle) * radius, center.y + MathHelper.sin(angle) * radius);
            bendPoint = GeometryFactory.buildPoint(this._center.x + MathHelper.cos(angle) * (this._radius + this._lineLength),
                this._center.y + MathHelper.sin(angle) * (this._radius + this._lineLength));
            IPoint2 endPoint;
            // The side is decided from startPoint, the same point that AdjustHorizontal and
            // UpdateLabelPosition test, so the end segment always points away from the center.
            if (this.IsRightSide(startPoint))
                endPoint = GeometryFactory.buildPoint(bendPoint.x + this._lineLength2, bendPoint.y);
            else
                endPoint = GeometryFactory.buildPoint(bendPoint.x - this._lineLength2, bendPoint.y);

            label.linePoints = new List<IPoint2>
            {
                startPoint,
                bendPoint,
                endPoint
            };
        }
        /// <summary>
        /// _refresh runs first so that _getSize reflects the label's current content. The rectangle
        /// is set only when linePoints has the count given by EmbeddedArrays; otherwise it keeps
        /// whatever the refresh produced.
        /// </summary>
        private void PlaceLabel(IChartRenderer renderer, IRenderContext context, DataLabelView5 label)
        {
            label._refresh(renderer);

            if (label.linePoints != null && label.linePoints.Count == EmbeddedArrays.GetInt(14))
            {
                IRectangle rectangle = label._getRectangle();
                ISize size = label._getSize();

                rectangle.left = (this.IsRightSide(label.linePoints[EmbeddedArrays.GetInt(0)])) ?
                    label.linePoints[EmbeddedArrays.GetInt(2)].x :
                    label.linePoints[EmbeddedArrays.GetInt(2)].x - size.width;
                rectangle.top = label.linePoints[EmbeddedArrays.GetInt(2)].y - size.height / EmbeddedArrays.GetDouble(24);
                rectangle.width = size.width;
                rectangle.height = size.height;
            }
        }

        #endregion

        #region The second step adjusts the positions.
        /// <summary>
        /// It will form two group depend on the label placement. ->Right and ->Left.
        /// Every group will call AdjustGroup.
        /// </summary>
        private void AdjustHorizontal(IChartRenderer renderer, IRenderContext context, List<DataLabelView5> labels)
        {
            // If the tallest label is at least as tall as the plot rectangle, stacking cannot fit,
            // so labels keep their first-step positions.
            double maxHeight = EmbeddedArrays.GetDouble(0);
            foreach (DataLabelView5 label in labels)
                maxHeight = MathHelper.huv(label._getSize().height, maxHeight);
            if (maxHeight >= this._plotView._rectangle().height)
                return;

            List<DataLabelView5> rightLabels = new List<DataLabelView5>();
            List<DataLabelView5> leftLabels = new List<DataLabelView5>();
            // Labels are grouped by start-point side, so each group's end segments all point the
            // same way.
            foreach (DataLabelView5 label in labels)
            {
                if (this.IsRightSide(label.linePoints[EmbeddedArrays.GetInt(0)]))
                    rightLabels.Add(label);
                else
                    leftLabels.Add(label);

            }
            AdjustGroup(renderer, context, rightLabels);
            AdjustGroup(renderer, context, leftLabels);
        }

        /// <summary>
        /// Sorts by bend point y, then walks down from the plot top and pushes any label that
        /// overlaps the previous one below it. Overflow past the plot bottom is then removed by
        /// shrinking gaps or forcing equal overlaps. Line points are re-synced to the rectangles,
        /// bends are refitted, and the rectangles are rebuilt.
        /// </summary>
        private void AdjustGroup(IChartRenderer renderer, IRenderContext context, List<DataLabelView5> labels)
        {
            if (labels.Count == 0)
                return;

            // All labels in the group share a side by construction, so the first label decides it
            // for the group.
            bool isRightSide = this.IsRightSide(labels[EmbeddedArrays.GetInt(0)].linePoints[EmbeddedArrays.GetInt(0)]);

            ArrayExtensions.SortWith(labels, (first, second) =>
                first.linePoints[EmbeddedArrays.GetInt(1)].y - second.linePoints[EmbeddedArrays.GetInt(1)].y);

            double previousBottom = this._plotView._rectangle().top;
            var totalShift = EmbeddedArrays.GetDouble(0);

            for (var i = EmbeddedArrays.GetInt(0); i < labels.Count; i += EmbeddedArrays.GetInt(1))
            {
                var rectangle = labels[i]._getRectangle();
                // Example: with previousBottom 30 and a label whose top is 25, the label moves to
                // top 30 and totalShift grows by 5; totalShift later decides whether FitToEllipse
                // runs.
                if (rectangle.top < previousBottom)
                {
                    totalShift += previousBottom - rectangle.top;
                    rectangle.top = previousBottom;
                }

                previousBottom = rectangle.bottom;
            }

            double overflow;
            // overflow is how far the last, lowest label ends below the plot bottom; only a
            // positive value triggers compaction.
            if ((overflow = labels[labels.Count - EmbeddedArrays.GetInt(1)]._getRectangle().bottom - this._plotView._rectangle().bottom) > EmbeddedArrays.GetDouble(0))
            {
                double totalGap = EmbeddedArrays.GetDouble(0);
                List<double> gaps = new List<double>();
                // gaps[0] is the space above the first label and gaps[k+1] the space between
                // labels k and k+1, with 0 for touching or overlapping pairs, so gaps lines up
                // index for index with labels.
                double topGap = labels[EmbeddedArrays.GetInt(0)]._getRectangle().top - this._plotView._rectangle().top;
                totalGap += topGap;
                gaps.Add(topGap);
                for (var i = EmbeddedArrays.GetInt(0); i < labels.Count - EmbeddedArrays.GetInt(1); i += EmbeddedArrays.GetInt(1))
                {
                    var current = labels[i]._getRectangle();
                    var next = labels[i + EmbeddedArrays.GetInt(1)]._getRectangle();
                    if (next.top > current.bottom)
                    {
                        var gap = next.top - current.bottom;
                        gaps.Add(gap);
                        totalGap += gap;
                    }
                    else
                        gaps.Add(0);
                }

                // When the free space can absorb the overflow, every gap shrinks by the same
                // share, overflow / totalGap; for example, overflow 10 against totalGap 40 removes
                // a quarter of each gap and keeps the labels' order.
                if (totalGap > EmbeddedArrays.GetDouble(0) && overflow <= totalGap)
                {
                    var scale = (EmbeddedArrays.GetDouble(1) - overflow / totalGap);
                    var top = _plotView._rectangle().top;
                    for (var i = EmbeddedArrays.GetInt(0); i < labels.Count; i += EmbeddedArrays.GetInt(1))
                    {
                        labels[i]._getRectangle().top = top + gaps[i] * scale;

                        top = labels[i]._getRectangle().bottom;
                    }
                }
                else
                {
                    // Otherwise all gaps are dropped: the first label is pinned to the plot top
                    // and the remaining excess is spread as an equal overlap between each pair of
                    // neighbours.
                    var overlap = (overflow - totalGap) / (labels.Count - EmbeddedArrays.GetInt(1));

                    labels[EmbeddedArrays.GetInt(0)]._getRectangle().top = _plotView._rectangle().top;

                    for (var i = EmbeddedArrays.GetInt(1); i < labels.Count; i += EmbeddedArrays.GetInt(1))
                    {
                        labels[i]._getRectangle().top =
                            labels[i - EmbeddedArrays.GetInt(1)]._getRectangle().bottom - overlap;
                    }
                }
            }

            // Bend and end y are both taken from the final rectangle, so the second segment stays
            // horizontal and meets the label at the same height UpdateLabelPosition uses.
            foreach (var label in labels)
            {
                var rectangle = label._getRectangle();
                label.linePoints[EmbeddedArrays.GetInt(2)].y = rectangle.top + rectangle.height / EmbeddedArrays.GetDouble(24);
                label.linePoints[EmbeddedArrays.GetInt(1)].y = label.linePoints[EmbeddedArrays.GetInt(2)].y;
            }
            // Bend points only leave the circle when labels were pushed, so fitting is skipped
            // when totalShift stayed zero. Upper and lower halves are fitted separately, split at
            // the center y.
            if (totalShift > EmbeddedArrays.GetDouble(0))
            {
                // adjust points must in the 360-degree circle.
                var upperLabels = new List<DataLabelView5>();
                var lowerLabels = new List<DataLabelView5>();
                foreach (var label in labels)
                {
                    if (label.linePoints[EmbeddedArrays.GetInt(1)]
                        .y < this._center.y)
                        upperLabels.Add(label);
                    else
                        lowerLabels.Add(label);
                }

                this.FitToEllipse(upperLabels);
                this.FitToEllipse(lowerLabels);
            }

            // Rectangles are rebuilt from the end points because FitToEllipse changes their x and
            // sets left without regard to side.
            foreach (var label in labels)
            {
                if (isRightSide)
                    label._getRectangle().left = label.linePoints[EmbeddedArrays.GetInt(2)].x;
                else
                    label._getRectangle().left = label.linePoints[EmbeddedArrays.GetInt(2)].x - label._getRectangle().width;

                label._getRectangle().top = label.linePoints[EmbeddedArrays.GetInt(2)].y - label._getRectangle().height / EmbeddedArrays.GetDouble(24);
            }
        }

        /// <summary>
        /// Moves each bend point's x onto an ellipse around the center. Its horizontal radius is
        /// _radius + _lineLength, and its vertical radius is folded with MathHelper.huv from that
        /// radius and the group's farthest bend from center. The x offset comes from the ellipse
        /// relation, and a bend at the vertical radius gets offset zero.
        /// </summary>
        private void FitToEllipse(List<DataLabelView5> labels)
        {
            if (labels.Count == 0)
                return;

            // The labels keep AdjustGroup's sorted order, so firstPoint and lastPoint are the
            // group's extremes in y.
            var firstPoint = labels[EmbeddedArrays.GetInt(0)].linePoints[EmbeddedArrays.GetInt(1)];

            // special judge for Left side , the same
            var isUpper = firstPoint.y < this._center.y;
            var isRightSide = this.IsRightSide(labels[EmbeddedArrays.GetInt(0)].linePoints[EmbeddedArrays.GetInt(0)]);

            var radius = this._radius + this._lineLength;

            IPoint2 lastPoint = labels[labels.Count - EmbeddedArrays.GetInt(1)].linePoints[EmbeddedArrays.GetInt(1)];

            double verticalRadius = (isUpper) ?
                MathHelper.huv((this._center.y - firstPoint.y), radius) :
                MathHelper.huv((lastPoint.y - this._center.y), radius);

            double limit;

            // Bends are clamped so none lies beyond the group's outermost bend, which keeps
            // offsetY within verticalRadius for the square root.
            if (isUpper)
            {
                limit = firstPoint.y;
                for (var i = EmbeddedArrays.GetInt(0); i < labels.Count; i += EmbeddedArrays.GetInt(1))
                {
                    if (labels[i].linePoints[EmbeddedArrays.GetInt(1)].y < limit)
                        labels[i].linePoints[EmbeddedArrays.GetInt(1)].y = limit;
                }
            }
            else
            {
                double lowerLimit = lastPoint.y;
                for (var i = EmbeddedArrays.GetInt(0); i < labels.Count; i += EmbeddedArrays.GetInt(1))
                {
                    if (labels[i].linePoints[EmbeddedArrays.GetInt(1)].y > lowerLimit)
                        labels[i].linePoints[EmbeddedArrays.GetInt(1)].y = lowerLimit;
                }
            }

            for (var i = EmbeddedArrays.GetInt(0); i < labels.Count; i += EmbeddedArrays.GetInt(1))
            {
                DataLabelView5 label = labels[i];

                double offsetY;
                offsetY = this._center.y - label.linePoints[EmbeddedArrays.GetInt(1)].y;

                double offsetX = MathHelper.sqrt(
                    (EmbeddedArrays.GetDouble(1) - (offsetY * offsetY) / (verticalRadius * verticalRadius)) * radius * radius);

                // The horizontal segment length is saved before moving the bend point, so the end
                // point can be shifted by the same amount afterwards.
                double segmentLength = label.linePoints[EmbeddedArrays.GetInt(2)].x - label.linePoints[EmbeddedArrays.GetInt(1)].x;

                if (isRightSide)
                    label.linePoints[EmbeddedArrays.GetInt(1)].x = this._center.x + offsetX;
                else
                    label.linePoints[EmbeddedArrays.GetInt(1)].x = this._center.x - offsetX;

                // Only the outermost label of each half is checked, the first upper one or the
                // last lower one. Its bend is kept from crossing inward past its start point,
                // which would fold the line back over the sector.
                if (isUpper)
                {
                    if (i == 0)
                    {
                        // Only need to judge first item because 
                        // other groups are in the line 360 degree direction.
                        if (isRightSide && label.linePoints[EmbeddedArrays.GetInt(1)].x < label.linePoints[EmbeddedArrays.GetInt(0)].x)
                        {
                            label.linePoints[EmbeddedArrays.GetInt(1)].x = label.linePoints[EmbeddedArrays.GetInt(0)].x;
                        }
                        else if (!isRightSide && label.linePoints[EmbeddedArrays.GetInt(1)].x > label.linePoints[EmbeddedArrays.GetInt(0)].x)
                        {
                            label.linePoints[EmbeddedArrays.GetInt(1)].x = label.linePoints[EmbeddedArrays.GetInt(0)].x;
                        }
                    }
                }
                else
                {
                    if (i == labels.Count - EmbeddedArrays.GetInt(1))
                    {
                        if (isRightSide && label.linePoints[EmbeddedArrays.GetInt(1)].x < label.linePoints[EmbeddedArrays.GetInt(0)].x)
                        {
                            label.linePoints[EmbeddedArrays.GetInt(1)].x = label.linePoints[EmbeddedArrays.GetInt(0)].x;

                        }
                        else if (!isRightSide && label.linePoints[EmbeddedArrays.GetInt(1)].x > label.linePoints[EmbeddedArrays.GetInt(0)].x)
                        {
                            label.linePoints[EmbeddedArrays.GetInt(1)].x = label.linePoints[EmbeddedArrays.GetInt(0)].x;
                        }
                    }
                }

                // The end point follows the bend by the saved length; left is set to the end x
                // here, and AdjustGroup then corrects it for left-side labels.
                label.linePoints[EmbeddedArrays.GetInt(2)].x = label.linePoints[EmbeddedArrays.GetInt(1)].x + segmentLength;
                label._getRectangle().left = label.linePoints[EmbeddedArrays.GetInt(2)].x;
            }
        }
        #endregion
    }
}
